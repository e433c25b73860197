/*
 * Contract for a compose node that sits under a parent and refers to its owning Document, both
 * settable.
 */
namespace Ralvaro.Platform.Text.Compose
{
    interface IChildNode : INode
    {
        IParentNode Parent { get; set; }
        Document Document { get; set; }
    }
}
