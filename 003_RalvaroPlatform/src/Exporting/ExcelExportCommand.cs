/*
 * Bundles the entities to export, the template describing the columns, and the output stream into
 * one read-only request for ExcelExportHandler.
 */
using System.Collections.Generic;
using System.IO;
using Ralvaro.Model;

namespace Ralvaro.Platform.Exporting
{
    public class ExcelExportCommand
    {
        public IEnumerable<IExportable> EntityCollection { get; }
        public Template Template { get; }
        public Stream Stream { get; }

        public ExcelExportCommand(IEnumerable<IExportable> entityCollection, Template template, Stream stream)
        {
            EntityCollection = entityCollection;
            Template = template;
            Stream = stream;
        }
    }
}
