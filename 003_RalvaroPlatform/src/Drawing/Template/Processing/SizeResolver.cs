/*
 * Declares a class with no members, so it holds no state or behaviour.
 */
using Ralvaro.Platform.Drawing.Template.Elements;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    class SizeResolver
    {
    }
}
