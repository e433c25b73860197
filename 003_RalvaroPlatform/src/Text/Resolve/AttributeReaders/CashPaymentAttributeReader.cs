/*
 * Exposes attributes of a cash payment for text resolution; its only key, "sender_name", passes
 * the payment itself to CustomerHelper.GetFullName to build the name.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Platform.Database;
using Ralvaro.Model;
using Ralvaro.Platform.Text.Resolve.Values;

namespace Ralvaro.Platform.Text.Resolve.AttributeReaders
{
    class CashPaymentAttributeReader : IAttributeReader
    {
        readonly Model.Context DB;

        readonly IDictionary<string, Func<CashPayment, IValue>> Attributes;
        
        public CashPaymentAttributeReader(Model.Context DB)
        {
            this.DB = DB;

            this.Attributes = new Dictionary<string, Func<CashPayment, IValue>>
            {
                { "sender_name", (x) => { return new StringValue(CustomerHelper.GetFullName(x)); } }
            };
        }

        /// <summary>
        /// A known name runs its reader on the entity cast to CashPayment; an unknown name returns
        /// null.
        /// </summary>
        public IValue GetValue(object entity, string name)
        {
            if (Attributes.ContainsKey(name))
            {
                return Attributes[name](entity as CashPayment);
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// No parameterized attributes are defined here, so this returns null for every name.
        /// </summary>
        public IValue GetValue(object Entity, string Name, params object[] Parameters)
        {
            return null;
        }
    }
}
