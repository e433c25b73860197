/*
 * Comparison kinds for compose operands; implicitly, Equal has value 0 and NonEqual has value 1.
 */
namespace Ralvaro.Platform.Text.Compose
{
    public enum OperandType
    {        
        Equal,
        NonEqual
    }
}
