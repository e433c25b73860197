/*
 * Builds a TableElement from a table XML element. The font and position parsers write into the new
 * table first. Columns, body rows, header, footer, body template and style are then read from
 * child elements and handed to the column, row and style parsers, and source and width come from
 * attributes. One RowElementParser instance turns body rows, header, footer and template into
 * TableRowElement values, so all of them share one row format. Unlike the list parser, this one
 * gives rows no back-reference to the table.
 */
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

using Ralvaro.Platform.Drawing.Template.Elements;
using Ralvaro.Platform.Drawing.Template.Parsing.Attribute;
using Ralvaro.Platform.Drawing.Template.Parsing.Element.Table;

namespace Ralvaro.Platform.Drawing.Template.Parsing.Element
{
    internal class TableElementParser : IElementParser<TableElement>
    {
        private readonly ElementResolver _elementResolver;
        private readonly IntegerAttributeResolver _integerResolver;
        private readonly StringAttributeResolver _stringResolver;
        private readonly FontParser _fontParser;
        private readonly PositionParser _positionParser;
        private readonly ColumnElementParser _columnParser;
        private readonly RowElementParser _rowParser;
        private readonly StyleElementParser _styleParser;

        public TableElementParser()
        {
            this._elementResolver = new ElementResolver();
            this._integerResolver = new IntegerAttributeResolver();
            this._stringResolver = new StringAttributeResolver();
            this._fontParser = new FontParser();
            this._positionParser = new PositionParser();
            this._columnParser = new ColumnElementParser();
            this._rowParser = new RowElementParser();
            this._styleParser = new StyleElementParser();
        }

        public TableElement Parse(XElement source)
        {
            var target = new TableElement();
            this._fontParser.Parse(source, target);
            this._positionParser.Parse(source, target);
            target.ColumnList = this.ParseColumnList(source);
            target.RowList = this.ParseRowList(source);

            target.Header = this.ParseHeader(source);
            target.Footer = this.ParseFooter(source);
            target.Template = this.ParseTemplate(source);
            target.Style = this.ParseStyle(source);
            target.Source = this._stringResolver.Resolve(source, "source");
            target.Width = this._integerResolver.Resolve(source, "width");

            return target;
        }

        private IList<TableColumnElement> ParseColumnList(XElement source)
        {
            IList<TableColumnElement> result = new List<TableColumnElement>();
            // The columns wrapper is optional: without it the table gets an empty column list
            // rather than null. Inside it, only direct children named column in any letter case
            // count, in document order.
            var columns = this._elementResolver.Resolve(source, "columns");
            
            if (columns != null)
            {
                var columnList = columns.Elements().Where(x => x.Name.LocalName.ToLower() == "column");

                foreach (var column in columnList)
                {
                    result.Add(this._columnParser.Parse(column));
                }
            }

            return result;
        }

        private IList<TableRowElement> ParseRowList(XElement source)
        {
            IList<TableRowElement> result = new List<TableRowElement>();
            // The body element is required here, since its children are read without a null check;
            // it supplies both the data rows and, through ParseTemplate, the template row.
            var body = this._elementResolver.Resolve(source, "body");
            var rows = body.Elements().Where(x => x.Name.LocalName.ToLower() == "row");

            foreach (var row in rows)
            {
                result.Add(this._rowParser.Parse(row));
            }

            return result;
        }

        /// <summary>
        /// Header and footer are direct children of the table element and stay null when absent;
        /// both go through the same row parser as body rows, so they may carry cells, font and
        /// padding.
        /// </summary>
        private TableRowElement ParseHeader(XElement source)
        {
            var header = this._elementResolver.Resolve(source, "header");

            if (header != null)
            {
                return this._rowParser.Parse(header);
            }

            return null;
        }

        private TableRowElement ParseFooter(XElement source)
        {
            var footer = this._elementResolver.Resolve(source, "footer");

            if (footer != null)
            {
                return this._rowParser.Parse(footer);
            }

            return null;
        }

        /// <summary>
        /// The template is looked up inside body, not beside header and footer, and is kept apart
        /// from RowList because only row children are collected there.
        /// </summary>
        private TableRowElement ParseTemplate(XElement source)
        {
            var body = this._elementResolver.Resolve(source, "body");
            var template = this._elementResolver.Resolve(body, "template");

            if (template != null)
            {
                return this._rowParser.Parse(template);
            }

            return null;
        }

        private TableStyleElement ParseStyle(XElement source)
        {
            var style = this._elementResolver.Resolve(source, "style");

            if (style != null)
            {
                return this._styleParser.Parse(style);
            }

            return null;
        }
    }
}
