/*
 * Renders each direct child of a parent node onto a page by looking up a handler keyed on the
 * child's exact runtime type. Each handler forwards the child, the exported entity and the page to
 * a processor created once in the constructor. Tables are first populated from the entity and only
 * then drawn.
 */
using System;
using System.Collections.Generic;
using Ralvaro.Model;
using Ralvaro.Platform.Drawing.Template.Elements;

namespace Ralvaro.Platform.Drawing.Template.Processing
{
    class ParentNodeProcessor
    {
        private readonly BoxElementProcessor _boxElementProcessor;
        private readonly ImageElementProcessor _imageElementProcessor;
        private readonly LineElementProcessor _lineElementProcessor;
        private readonly TableElementPopulator _tableElementPopulator;
        private readonly TableElementProcessor _tableElementProcessor;
        private readonly TextElementProcessor _textElementProcessor;
        private readonly IDictionary<Type, Action<INode, IExportable, Page>> _mapping;

        public ParentNodeProcessor(ICollectionResolver collectionResolver, ITextResolver textResolver,
            IImageResolver imageResolver)
        {
            _boxElementProcessor = new BoxElementProcessor(collectionResolver, textResolver, imageResolver);
            _imageElementProcessor = new ImageElementProcessor(imageResolver);
            _lineElementProcessor = new LineElementProcessor();
            _tableElementPopulator = new TableElementPopulator(collectionResolver, textResolver);
            _tableElementProcessor = new TableElementProcessor();
            _textElementProcessor = new TextElementProcessor(textResolver);

            // Keys match only exact types. Subclasses of these element types, and other node types
            // such as ListElement, find no handler and are skipped.
            _mapping = new Dictionary<Type, Action<INode, IExportable, Page>>
            {
                {typeof(BoxElement), (n, e, r) => _boxElementProcessor.Process(n as BoxElement, e, r)},
                {typeof(ImageElement), (n, e, r) => _imageElementProcessor.Process(n as ImageElement, e, r)},
                {typeof(LineElement), (n, e, r) => _lineElementProcessor.Process(n as LineElement, r)},
                {typeof(TableElement), (n, e, r) => ProcessTableElement(n as TableElement, e, r)},
                {typeof(TextElement), (n, e, r) => _textElementProcessor.Process(n as TextElement, e, r)}
            };
        }

        /// <summary>
        /// source must implement IParentNode; otherwise the cast yields null and reading ChildList
        /// throws NullReferenceException. Children are handled in list order, so later ones are
        /// appended to the page after earlier ones.
        /// </summary>
        public void Process(INode source, IExportable entity, Page result)
        {
            var parentNode = source as IParentNode;

            foreach (IChildNode node in parentNode.ChildList)
            {
                if (_mapping.ContainsKey(node.GetType()))
                {
                    _mapping[node.GetType()](node, entity, result);
                }
            }
        }

        /// <summary>
        /// Population against the entity runs before drawing, so the drawing step sees whatever
        /// Populate changed on source.
        /// </summary>
        private void ProcessTableElement(TableElement source, IExportable entity, Page result)
        {
            _tableElementPopulator.Populate(source, entity);
            _tableElementProcessor.Process(source, result);
        }
    }
}
