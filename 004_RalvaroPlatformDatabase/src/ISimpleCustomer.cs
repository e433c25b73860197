/*
 * Single-address counterpart of the two-address customer contract. It has one set of company,
 * name, street, city, zip, ids, email and phone fields with the same caps, plus Country and
 * Customer references.
 */
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    public interface ISimpleCustomer
    {
        [StringLength(100)]
        string Company { get; set; }

        [StringLength(50)]
        string Name { get; set; }

        [StringLength(50)]
        string Surname { get; set; }

        [StringLength(50)]
        string Street { get; set; }

        [StringLength(50)]
        string City { get; set; }

        [StringLength(5)]
        string Zip { get; set; }

        [StringLength(20)]
        string Ico { get; set; }

        [StringLength(20)]
        string Dic { get; set; }

        [StringLength(100)]
        [DataType(DataType.EmailAddress)]
        string Email { get; set; }

        Country Country { get; set; }

        [StringLength(20)]
        string Phone { get; set; }

        Customer Customer { get; set; }
    }
}
