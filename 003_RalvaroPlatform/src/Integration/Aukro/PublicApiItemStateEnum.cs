using System.Runtime.Serialization;
namespace Ralvaro.Platform.Integration.Aukro
{
	[System.CodeDom.Compiler.GeneratedCodeAttribute("NJsonSchema", "14.0.8.0 (NJsonSchema v11.0.1.0 (Newtonsoft.Json v13.0.0.0))")]
	public enum PublicApiItemStateEnum
	{
		[EnumMember(Value = @"ACTIVE")]
		ACTIVE = 0,
		[EnumMember(Value = @"SCHEDULE")]
		SCHEDULE = 1,
		[EnumMember(Value = @"ENDED")]
		ENDED = 2,
		[EnumMember(Value = @"SCHEDULED_PUBLIC")]
		SCHEDULED_PUBLIC = 3,
		[EnumMember(Value = @"SCHEDULED_ACTIVE")]
		SCHEDULED_ACTIVE = 4,
	}
}
