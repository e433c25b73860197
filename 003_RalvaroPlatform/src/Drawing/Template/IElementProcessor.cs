/*
 * Contract for processing a template node against an entity into a page.
 */
using Ralvaro.Model;

namespace Ralvaro.Platform.Drawing.Template
{
    internal interface IElementProcessor
    {
        void Process(INode source, IExportable entity, Page result);
    }
}
