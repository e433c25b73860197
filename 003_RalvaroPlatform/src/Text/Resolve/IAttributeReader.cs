/*
 * Reads a named attribute of an entity as an IValue, with an overload that passes extra
 * parameters.
 */
namespace Ralvaro.Platform.Text.Resolve
{
    public interface IAttributeReader
    {
        IValue GetValue(object entity, string name);
        IValue GetValue(object entity, string name, params object[] parameters);
    }
}
