/*
 * Stores a parameter's default option. Because the foreign key pairs Id with DefaultOptionId, the
 * default must be an option of the parameter whose Id this row carries.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{

    [Table("integration_aukro_parameter_setting")]
    public class IntegrationAukroParameterSetting
    {
        public int Id { get; set; }

        public int DefaultOptionId { get; set; }

        [ForeignKey("Id,DefaultOptionId")]
        public virtual IntegrationAukroParameterOption DefaultOption { get; set; }
    }
}
