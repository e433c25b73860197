/*
 * Pairs an attribute option's numeric id with the name used to match it.
 */
namespace Ralvaro.Platform.Integration.Aukro
{
	public class AukroAttributeOption
	{
        public int OptionId { get; set; }
        public string Name { get; set; }
    }
}
