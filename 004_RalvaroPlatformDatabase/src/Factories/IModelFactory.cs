/*
 * Generic contract for building a default, unsaved model from a context.
 */
namespace Ralvaro.Platform.Database.Factories
{
    public interface IModelFactory<TModel>
    {
        TModel Create(Context context);
    }
}
