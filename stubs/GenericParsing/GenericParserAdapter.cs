// Stands in for the GenericParsing CSV library's GenericParserAdapter, which no package source here serves.
// Written from its callers in the desktop program (001 BuyFormController: the buy item CSV import):
// New GenericParserAdapter(path), ColumnDelimiter, FirstRowHasHeader, GetDataTable, Dispose (SellViewController
// only imports the namespace).
// Fields may be quoted with '"' (a doubled quote inside is one quote; delimiters and line breaks inside
// are kept); the file is read in the system's default encoding unless it starts with a byte order mark.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Text;

namespace GenericParsing
{
    public class GenericParserAdapter : IDisposable
    {
        private const char TextQualifier = '"';
        private readonly string path;
        private TextReader reader;

        public GenericParserAdapter(string path)
        {
            this.path = path;
        }

        public char ColumnDelimiter { get; set; } = ',';

        public bool FirstRowHasHeader { get; set; }

        /// <summary>Reads the file into a table of string columns, named from the first row or Column1, Column2, ...</summary>
        public DataTable GetDataTable()
        {
            var table = new DataTable();
            reader = new StreamReader(path, Encoding.Default, true);
            bool header = FirstRowHasHeader;
            List<string> fields;
            while ((fields = ReadRow()) != null)
            {
                if (header)
                {
                    foreach (var name in fields)
                        table.Columns.Add(name, typeof(string));
                    header = false;
                    continue;
                }
                while (table.Columns.Count < fields.Count)
                    table.Columns.Add("Column" + (table.Columns.Count + 1), typeof(string));
                table.Rows.Add(fields.ToArray());
            }
            Dispose();
            return table;
        }

        /// <summary>The fields of the next row that holds any text, or null at the end of the file.</summary>
        private List<string> ReadRow()
        {
            while (reader.Peek() >= 0)
            {
                var fields = new List<string>();
                var field = new StringBuilder();
                bool quoted = false, any = false;
                int c;
                while ((c = reader.Read()) >= 0)
                {
                    char ch = (char)c;
                    if (quoted)
                    {
                        if (ch != TextQualifier) field.Append(ch);
                        else if (reader.Peek() == TextQualifier) field.Append((char)reader.Read());
                        else quoted = false;
                    }
                    else if (ch == TextQualifier) quoted = any = true;
                    else if (ch == ColumnDelimiter) { fields.Add(field.ToString()); field.Clear(); any = true; }
                    else if (ch == '\n') break;
                    else if (ch == '\r') { if (reader.Peek() == '\n') reader.Read(); break; }
                    else { field.Append(ch); any = true; }
                }
                fields.Add(field.ToString());
                if (any)
                    return fields;
            }
            return null;
        }

        public void Dispose()
        {
            reader?.Dispose();
            reader = null;
        }
    }
}
