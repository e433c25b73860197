/*
 * Sends an SMS about a sale through an SMS gateway API and records it in the database context. The
 * constructor builds the gateway client, passing the API key from the first Setting row as the
 * Authorization header and using the gateway URL from application settings. Execute reads the
 * first setting again and sends only when that key is set. Sending picks a recipient, composes the
 * text from the template, calls the gateway and adds an Sms entity when the first response carries
 * an id. This class adds the entity to the context but never saves it.
 */
using Ralvaro.Platform.Database;
using Ralvaro.Platform.Integration.SmsGateway.Api;
using Ralvaro.Platform.Integration.SmsGateway.Client;
using Ralvaro.Platform.Integration.SmsGateway.Model;
using Ralvaro.Platform.Text;
using System;
using System.Collections.Generic;
using System.Linq;

namespace Ralvaro.Platform.Messaging
{
    public class SmsHandler
    {
        private readonly MessageApi _smsGatewayClient;
        private readonly Context _context;
        private readonly TextComposer _textComposer;

        public SmsHandler(Context context)
        {
            _smsGatewayClient = new MessageApi(new Configuration(
                new Dictionary<string, string>(),
                new Dictionary<string, string> { { "Authorization", context.Setting.First().IntegrationSmsGatewayApiKey } },
                new Dictionary<string, string>(),
                Properties.Settings.Default.IntegrationSmsGatewayUrl));
            _context = context;
            _textComposer = new TextComposer(_context);
        }

        public void Execute(SmsTemplate template, Sell sell)
        {
            var setting = _context.Setting.First();

            // A null, empty or whitespace API key skips sending entirely.
            if (!string.IsNullOrWhiteSpace(setting.IntegrationSmsGatewayApiKey))
            {
                SendBySmsGateway(template, sell, setting);
            }
        }

        private void SendBySmsGateway(SmsTemplate template, Sell sell, Setting setting)
        {
            // A configured gateway phone number overrides the sale's phone, so every message goes
            // to it. The sale's phone is parsed only when that setting is null, and an empty
            // setting yields an empty recipient, so nothing is sent.
            var recipient = setting.IntegrationSmsGatewayPhoneNumber ?? PhoneNumber.Parse(sell.Phone).ToString();
            if (!string.IsNullOrEmpty(recipient))
            {
                var text = _textComposer.Compose(sell, template.Content, false);
                var response = _smsGatewayClient.SendMessages(new List<SendMessageRequest>
                {
                    new SendMessageRequest(null, null, null)
                    {
                        DeviceId = setting.IntegrationSmsGatewayDevice,
                        PhoneNumber = recipient,
                        Message = text,
                    }
                });
                // Only the first response item is used, and a record is made only if the gateway
                // returned an id for it.
                if (response.Any())
                {
                    var id = response.First().Id;
                    if (id.HasValue)
                    {
                        var sms = _context.Sms.Create();
                        sms.Id = id.Value;
                        sms.Recipient = recipient;
                        sms.Message = text;
                        sms.Date = DateTime.Now;
                        sms.Sell = sell;
                        _context.Sms.Add(sms);
                    }
                }
            }
        }
    }
}
