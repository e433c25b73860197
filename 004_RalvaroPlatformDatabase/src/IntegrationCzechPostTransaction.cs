/*
 * Records a transaction under a byte-array key, together with its date.
 */
using Ralvaro.Model;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    [Table("integration_czechpost_transaction")]
    public class IntegrationCzechPostTransaction
    {
        [Key]
        public byte[] Id { get; set; }

        public DateTime Date { get; set; }
    }
}
