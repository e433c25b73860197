/*
 * Converts a LineElement into a page Line, moving its endpoints from element-relative to absolute
 * coordinates by the resolved position.
 */
namespace Ralvaro.Platform.Drawing.Template.Processing
{
    internal class LineElementProcessor
    {
        private readonly PositionResolver _positionResolver;

        public LineElementProcessor()
        {
            _positionResolver = new PositionResolver();
        }

        public void Process(INode source, Page result)
        {
            var position = _positionResolver.Resolve(source);
            var start = ((Elements.LineElement)source).Start;
            var end = ((Elements.LineElement)source).End;

            // Point is a struct, so Offset changes only these local copies and leaves the template
            // untouched; start (5,0) at position (100,40) becomes (105,40).
            start.Offset(position);
            end.Offset(position);

            var item = new Line
            {
                Start = start,
                End = end,
                Width = ((Elements.LineElement)source).Width,
            };

            result.Line.Add(item);
        }
    }
}
