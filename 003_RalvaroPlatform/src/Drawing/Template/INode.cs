namespace Ralvaro.Platform.Drawing.Template
{
    /// <summary>
    /// Node šablony; společný základ IChildNode a IParentNode.
    /// </summary>
    internal interface INode
    {
    }
}
