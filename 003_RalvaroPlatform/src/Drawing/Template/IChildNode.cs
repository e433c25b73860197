namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Node, který je vázán nadřezeným Node.
    /// </summary>
    internal interface IChildNode : INode
    {
        /// <summary>
        /// Back reference to the node that holds this node in its ChildList.
        /// </summary>
        IParentNode Parent { get; set; }
    }
}
