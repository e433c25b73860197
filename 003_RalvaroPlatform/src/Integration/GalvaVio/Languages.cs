namespace Ralvaro.Platform.Integration.GalvaVio
{
    #pragma warning disable // Disable all warnings

    [System.CodeDom.Compiler.GeneratedCodeAttribute("NJsonSchema", "14.2.0.0 (NJsonSchema v11.1.0.0 (Newtonsoft.Json v13.0.0.0))")]
    public enum Languages
    {

        [System.Runtime.Serialization.EnumMember(Value = "cs")]
        Cs = 0,

        [System.Runtime.Serialization.EnumMember(Value = "sk")]
        Sk = 1,

        [System.Runtime.Serialization.EnumMember(Value = "hu")]
        Hu = 2,

        [System.Runtime.Serialization.EnumMember(Value = "en")]
        En = 3,

        [System.Runtime.Serialization.EnumMember(Value = "de")]
        De = 4,

    }

    #pragma warning restore  // Enable all warnings
}
