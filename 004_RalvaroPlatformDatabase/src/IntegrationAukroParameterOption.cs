/*
 * Maps one selectable option. Its key is the parameter Id plus the option Id, so an option Id
 * needs to be unique only within its parameter.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_integration_aukro_parameter_option")]
    public class IntegrationAukroParameterOption
    {
        [Key, Column(Order = 0)]
        public int ParameterId { get; set; }

        [Key, Column(Order = 1)]
        public int Id { get; set; }

        public string Name { get; set; }

    }
}
