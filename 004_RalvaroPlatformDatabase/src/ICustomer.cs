/*
 * Contract for entities carrying a customer link, separate invoicing (Inv*) and postal (Post*)
 * addresses, company ids, email and phone. Both addresses share the same length caps: country code
 * 2, company 100, name, surname, street and city 50, zip 5. Ico and Dic are capped at 20.
 */
using System.ComponentModel.DataAnnotations;

namespace Ralvaro.Platform.Database
{
    public interface ICustomer
    {
        /// <summary>
        /// Nullable, so an entity may have no linked customer.
        /// </summary>
        int? IdCustomer { get; set; }

        [StringLength(2)]
        string InvCountryCode { get; set; }

        [StringLength(100)]
        string InvCompany { get; set; }

        [StringLength(50)]
        string InvName { get; set; }

        [StringLength(50)]
        string InvSurname { get; set; }

        [StringLength(50)]
        string InvStreet { get; set; }

        [StringLength(50)]
        string InvCity { get; set; }

        [StringLength(5)]
        string InvZip { get; set; }

        Country InvCountry { get; set; }

        [StringLength(2)]
        string PostCountryCode { get; set; }

        [StringLength(100)]
        string PostCompany { get; set; }

        [StringLength(50)]
        string PostName { get; set; }

        [StringLength(50)]
        string PostSurname { get; set; }

        [StringLength(50)]
        string PostStreet { get; set; }

        [StringLength(50)]
        string PostCity { get; set; }

        [StringLength(5)]
        string PostZip { get; set; }

        Country PostCountry { get; set; }

        [StringLength(20)]
        string Ico { get; set; }

        [StringLength(20)]
        string Dic { get; set; }

        /// <summary>
        /// Email also carries the EmailAddress data type hint besides its 100-character cap.
        /// </summary>
        [StringLength(100)]
        [DataType(DataType.EmailAddress)]
        string Email { get; set; }

        [StringLength(20)]
        string Phone { get; set; }

        Customer Customer { get; set; }
    }
}
