using System.Linq;

namespace Ralvaro.Platform
{
    /// <summary>
    /// A phone number split into country code and national number; a number written without an
    /// international prefix (+ or 00) is Czech.
    /// </summary>
    public class PhoneNumber
    {
        public string CountryCode { get; private set; }

        public string Number { get; private set; }

        /// <summary>
        /// International form, e.g. "+420777123456"; empty when there is no number.
        /// </summary>
        public string CountryPhoneNumber
        {
            get { return string.IsNullOrEmpty(Number) ? string.Empty : "+" + CountryCode + Number; }
        }

        public static PhoneNumber Parse(string value)
        {
            var text = (value ?? string.Empty).Trim();
            var digits = new string(text.Where(char.IsDigit).ToArray());

            if (text.StartsWith("+") || text.StartsWith("00"))
            {
                digits = digits.Substring(text.StartsWith("+") ? 0 : 2);
                return new PhoneNumber { CountryCode = digits.Substring(0, System.Math.Min(3, digits.Length)), Number = digits.Length > 3 ? digits.Substring(3) : string.Empty };
            }

            return new PhoneNumber { CountryCode = "420", Number = digits };
        }

        public override string ToString()
        {
            return CountryPhoneNumber;
        }
    }
}
