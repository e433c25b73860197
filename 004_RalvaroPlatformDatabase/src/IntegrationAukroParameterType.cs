/*
 * Aukro parameter value kinds numbered from 1, so the default value 0 matches no member.
 */
namespace Ralvaro.Platform.Database
{
    public enum IntegrationAukroParameterType
    {
        STRING_TYPE = 1,

        INTEGER_TYPE = 2,

        FLOAT_TYPE = 3,

        SELECT_ONE = 4,

        BOOLEAN_TYPE = 5,

        SELECT_MANY = 6,

        IMAGE_TYPE = 7,

        TEXT_TYPE = 8,

        DATE_TYPE = 9
    }
}
