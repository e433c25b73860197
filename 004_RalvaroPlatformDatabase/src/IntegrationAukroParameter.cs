/*
 * Describes a parameter with a name and a type. Its selectable options are linked by their
 * ParameterId, and an optional setting row uses the parameter's Id as its own key.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_integration_aukro_parameter")]
    public class IntegrationAukroParameter
    {
        public int Id { get; set; }

        public string Name { get; set; }

        public IntegrationAukroParameterType Type { get; set; }

        [ForeignKey("Id")]
        public virtual IntegrationAukroParameterSetting Setting { get; set; }

        [ForeignKey("ParameterId")]
        public virtual HashSet<IntegrationAukroParameterOption> OptionCollection { get; set; }

        public IntegrationAukroParameter()
        {
            // Starts empty so options can be added before the row is saved.
            OptionCollection = new HashSet<IntegrationAukroParameterOption>();
        }
    }
}
