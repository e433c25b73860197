/*
 * Renders a template against an exportable entity by parsing it into a compose document and
 * rendering it with the database context; output may be HTML or plain text and can use a given
 * culture.
 */
using Ralvaro.Model;
using Ralvaro.Platform.Database;
using System;
using System.Globalization;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Text
{
    public class TextComposer : ITextComposer, IDisposable
    {
        private readonly Context DB;

        public TextComposer(Context DB)
        {
            this.DB = DB;
        }

        public string Compose(IExportable entity, string template, bool isHtml = true, CultureInfo cultureInfo = null)
        {
            try
            {
                var composer = new Text.Compose.Document
                {
                    IsHtml = isHtml,
                    CultureInfo = cultureInfo,
                };
                composer.Parse(template);

                return composer.Render(entity, DB);
            }
            catch (Exception exception)
            {
                // Any parse or render failure is rethrown as a general exception whose message
                // says text generation failed and the template probably has a wrong format, with
                // the cause kept as inner exception.
                throw new Exception("Generování textu se nezdařilo, šablona pravděpodobně nemá správný formát.", exception);
            }
        }

        public void Dispose()
        {
        }
    }
}
