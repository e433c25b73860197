/*
 * Token kinds with explicit values whose numeric order differs from declaration order, running
 * from ATTRIBUTE 0 to TEXT 5.
 */
namespace Ralvaro.Platform.Text.Compose
{
    public enum TokenType
    {        
        TEXT = 5,
        INSERT_START = 2,
        INSERT_END = 1,
        REPEAT_START = 4,
        REPEAT_END = 3,
        ATTRIBUTE = 0
    }
}
