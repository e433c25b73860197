/*
 * Defines a purchase status, stored in buy_status, with its label, order, stock handling, final
 * flag and color.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using Ralvaro.Model;
using System;
using System.Drawing;

namespace Ralvaro.Platform.Database
{
    [Table("buy_status")]
    public class BuyStatus : ISequence
    {
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public byte Id { get; set; }

        [StringLength(20)]
        public string Value { get; set; } = string.Empty;

        public byte Sequence { get; set; }

        public BuyStatusStockType Stock { get; set; }

        public bool Final { get; set; }

        public int Color { get; set; }

        public System.Drawing.Color ColorRgb
        {
            // Color keeps the packed ARGB value; opaque red maps to -65536 and back.
            get { return System.Drawing.Color.FromArgb(this.Color); }
            set { this.Color = value.ToArgb(); }
        }

        public int GetSequence()
        {
            return this.Sequence;
        }

        public void SetSequence(int value)
        {
            // Sequence is a byte, so values outside 0 to 255 throw OverflowException.
            this.Sequence = Convert.ToByte(value);
        }
    }
}
