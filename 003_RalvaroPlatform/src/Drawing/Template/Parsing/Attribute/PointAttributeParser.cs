/*
 * Turns an attribute value that holds exactly two numbers into a Point.
 */
using System.Drawing;
using System.Xml.Linq;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Attribute
{
    internal class PointAttributeParser
    {
        private readonly IntegerAttributeParser _parser;

        public PointAttributeParser()
        {
            _parser = new IntegerAttributeParser();
        }

        public Point Parse(XAttribute source)
        {
            // "10,20" gives (10, 20). One or three numbers give a null list and so the empty Point
            // (0, 0).
            var point = _parser.Parse(source, 2);

            if (point != null)
            {
                return new Point(point[0], point[1]);
            }
            else
            {
                return new Point();
            }
        }
    }
}
