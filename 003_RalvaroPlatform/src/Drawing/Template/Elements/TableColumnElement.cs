/*
 * Alignment and width of one table column; Width is settable only within the assembly.
 */
using System.Drawing;

namespace Ralvaro.Platform.Drawing.Template.Elements
{
    internal class TableColumnElement
    {
        public StringAlignment Align { get; set; }

        public int Width { get; internal set; }
    }
}
