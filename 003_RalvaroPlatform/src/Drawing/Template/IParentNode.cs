using System.Collections.Generic;

namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Nadřazený node, který obsahuje podřízené Node.
    /// </summary>
    internal interface IParentNode : INode
    {
        /// <summary>
        /// Children that are listed here are expected to point back here through Parent.
        /// </summary>
        IList<IChildNode> ChildList { get; set; }
    }
}
