/*
 * A carrier with title, abbreviation of up to four characters and a generated short id. It owns
 * its parcel types in a BindingList, which raises ListChanged for bound lists. Load has an empty
 * body, so loading any entity into a carrier changes nothing.
 */
using System.ComponentModel.DataAnnotations.Schema;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel;
using Ralvaro.Model;

namespace Ralvaro.Platform.Database
{
    [Table("parcel_carrier")]
    public class ParcelCarrier : ILoadable
    {
        [StringLength(32)]
        public string Title { get; set; } = string.Empty;

        [StringLength(4)]
        public string TitleAbbreviation { get; set; } = string.Empty;

        public ParcelCarrier()
        {
            ParcelTypeCollection = new BindingList<ParcelType>();
        }

        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public short Id { get; set; }

        public virtual BindingList<ParcelType> ParcelTypeCollection { get; set; }

        public void Load(string entityType, object entity, Model.Context context)
        {
        }
    }
}
