/*
 * Base compose node contract: Parse loads the node from text, and Render produces output for an
 * exportable entity using a database context.
 */
using Ralvaro.Model;

namespace Ralvaro.Platform.Text.Compose
{
    interface INode
    {
        void Parse(string Value);
        string Render(IExportable Entity, Platform.Database.Context DB);
    }
}
