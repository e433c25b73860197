/*
 * Holds one row of sell_status: the status name, its ordering, a packed colour and flags that the
 * rest of the program reads. StatusAfterPay refers to another row of the same table. ColorRgb
 * converts between the stored int and a System.Drawing.Color. Load copies every scalar setting and
 * the after-payment link from another SellStatus, but not its Id or its workflow collections.
 */
using Ralvaro.Model;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Drawing;

namespace Ralvaro.Platform.Database
{
	[Table("sell_status")]
	public class SellStatus : ISequence, ILoadable
	{
		[Key]
		[DatabaseGenerated(DatabaseGeneratedOption.Identity)]
		public short Id { get; set; }
		[StringLength(20)]
		public string Value { get; set; } = string.Empty;
		public byte Sequence { get; set; }
		public bool Final { get; set; }
		public int Color { get; set; }
		public bool PaymentAllow { get; set; }
		public bool ImportAllow { get; set; }
		public bool Sent { get; set; }
		public bool ReadyToSend { get; set; }
		/// <summary>
		/// Nullable, so a status can have no follow-up status after payment; StatusAfterPay on the
		/// next line is the navigation for this key.
		/// </summary>
		public short? IdOrderStateAfterPay { get; set; }
		[ForeignKey("IdOrderStateAfterPay")]
		public virtual SellStatus StatusAfterPay { get; set; }
		public bool OutOfStock { get; set; }
		public bool Confirmed { get; set; }
		/// <summary>
		/// Neither workflow set is created in this class, so each stays null unless something else
		/// assigns it.
		/// </summary>
		public virtual HashSet<SellWorkflow> WorkflowDestinationCollection { get; set; }
		public virtual HashSet<SellWorkflow> WorkflowSourceCollection { get; set; }
		public bool ParameterRequired { get; set; }

		/// <summary>
		/// Color holds an ARGB value with alpha in the high byte. A stored value with alpha 0 reads
		/// back as fully transparent, while 0xFF0000FF gives opaque blue.
		/// </summary>
		public Color ColorRgb
		{
			get
			{
				return System.Drawing.Color.FromArgb(Color);
			}
			set
			{
				Color = value.ToArgb();
			}
		}

		public int GetSequence()
		{
			return Sequence;
		}

		public void SetSequence(int value)
		{
			// Values outside 0–255 are cut to the low byte in an unchecked context, so 300 is
			// stored as 44.
			Sequence = (byte)value;
		}

		public void Load(string entityType, object entity, Ralvaro.Model.Context context)
		{
			if (entityType == "sell_status")
			{
				// Load copies both the after-payment key and its navigation, so the two stay
				// consistent.
				SellStatus sellStatus = (SellStatus)entity;
				Value = sellStatus.Value;
				Sequence = sellStatus.Sequence;
				Final = sellStatus.Final;
				Color = sellStatus.Color;
				PaymentAllow = sellStatus.PaymentAllow;
				ImportAllow = sellStatus.ImportAllow;
				Sent = sellStatus.Sent;
				ReadyToSend = sellStatus.ReadyToSend;
				IdOrderStateAfterPay = sellStatus.IdOrderStateAfterPay;
				OutOfStock = sellStatus.OutOfStock;
				Confirmed = sellStatus.Confirmed;
				ParameterRequired = sellStatus.ParameterRequired;
				StatusAfterPay = sellStatus.StatusAfterPay;
			}
		}
	}
}
