/*
 * Contract for a compose node that holds a settable, indexed list of child nodes typed as
 * IChildNode.
 */
using System.Collections.Generic;

namespace Ralvaro.Platform.Text.Compose
{
    interface IParentNode : INode
    {
        IList<IChildNode> Childs { get; set; }
    }
}
