/*
 * Holds one row of payment_type: a short value plus an ordering number that GetSequence and
 * SetSequence read and write. Load copies another PaymentType, including its Id.
 */
using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
	[Table("payment_type")]
	public class PaymentType : ILoadable, ISequence
	{
		[DatabaseGenerated(DatabaseGeneratedOption.Identity)]
		public short Id { get; set; }
		[StringLength(10)]
		public string Value { get; set; } = string.Empty;
		public byte Sequence { get; set; }

		public int GetSequence()
		{
			return Sequence;
		}

		public void SetSequence(int value)
		{
			// The byte cast keeps only the low eight bits in an unchecked context, so 256 is
			// stored as 0.
			Sequence = (byte)value;
		}

		public void Load(string EntityType, object Entity, Ralvaro.Model.Context DB)
		{
			// Load reacts only to the "order_payment" entity type.
			if (EntityType == "order_payment")
			{
				Id = ((PaymentType)Entity).Id;
				Value = ((PaymentType)Entity).Value;
				Sequence = ((PaymentType)Entity).Sequence;
			}
		}
	}
}
