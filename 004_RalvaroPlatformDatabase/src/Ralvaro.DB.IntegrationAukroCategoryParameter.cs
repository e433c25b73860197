/*
 * Maps one parameter definition attached to a marketplace category. Required marks whether the
 * parameter must be filled for that category.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("v_definition_integration_aukro_category_parameter")]
    public class IntegrationAukroCategoryParameter
    {
        public int Id { get; set; }
        public int CategoryId { get; set; }
        public int ParameterId { get; set; }
        public bool Required { get; set; }

        public virtual IntegrationAukroCategory Category { get; set; }
        public virtual IntegrationAukroParameter Parameter { get; set; }
    }
}
