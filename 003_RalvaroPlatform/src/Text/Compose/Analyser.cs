/*
 * Turns a text template with [attribute] placeholders and ralvaro_insert and ralvaro_repeat tags
 * into a node tree, then renders that tree against an IExportable entity. The Analyser cuts the
 * template into tokens from the front. Document.Parse turns each token into a node and nests nodes
 * between a start tag and its end tag. When rendered, text is copied and attributes go through
 * TextResolver. Insert blocks render once if their when clause holds, and repeat blocks render
 * once for each item of a resolved collection.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using Ralvaro.Model;
using Context = Ralvaro.Platform.Database.Context;

namespace Ralvaro.Platform.Text.Compose
{
	public class Analyser
	{
		/// <summary>
		/// Each pattern is run on the whole remaining template at every call; if two matches start
		/// at the same position, the earlier entry wins.
		/// </summary>
		private readonly IList<Pattern> Patterns;

		private string Template;

		public bool AtEnd
		{
			get
			{
				return !Template.Any();
			}
		}

		public Analyser(string template)
		{
			Template = template;
			Patterns = new List<Pattern> 
			{
				new Pattern
				{
					// The pattern is lazy and runs with Singleline, so in "[a] or [b]" the first
					// match is "[a]", and a placeholder may span a line break.
					Type = TokenType.ATTRIBUTE,
					Value = @"\[.+?\]"
				},
				new Pattern
				{
					Type = TokenType.INSERT_END,
					Value = "</ralvaro_insert>"
				},
				new Pattern
				{
					Type = TokenType.INSERT_START,
					Value = "<ralvaro_insert[^<]+?>"
				},
				new Pattern
				{
					Type = TokenType.REPEAT_END,
					Value = "</ralvaro_repeat>"
				},
				new Pattern
				{
					Type = TokenType.REPEAT_START,
					Value = "<ralvaro_repeat[^<]+?>"
				}
			};
		}

		/// <summary>
		/// Returns the next token and removes it from Template. For "Hi [name]!", successive calls
		/// give TEXT "Hi ", then ATTRIBUTE "[name]", then TEXT "!". Text runs up to the earliest
		/// tag, a tag at index 0 comes back whole, and when no tag is left the rest is one TEXT
		/// token.
		/// </summary>
		public Token GetToken()
		{
			Token token = new Token();
			Tag firstTag = GetFirstTag();
			if (firstTag == null)
			{
				token.Type = TokenType.TEXT;
				token.Value = Template;
			}
			else if (firstTag.Value.Index == 0)
			{
				token.Type = firstTag.Type;
				token.Value = firstTag.Value.Value;
			}
			else 
			{
				token.Type = TokenType.TEXT;
				token.Value = Template.Substring(0, firstTag.Value.Index);
			}
			// This works because every token value is a prefix of Template, so removing that many
			// characters drops exactly that token.
			Template = Template.Substring(token.Value.Length);
			return token;
		}

		private Tag GetFirstTag()
		{
			List<Tag> tags = new List<Tag>();
			foreach (Pattern pattern in Patterns)
			{
				Match match = Regex.Match(Template, pattern.Value, RegexOptions.Singleline);
				if (match.Success)
				{
					tags.Add(new Tag
					{
						Type = pattern.Type,
						Value = match
					});
				}
			}
			return tags.FirstOrDefault(e => e.Value.Index == tags.Min(i => i.Value.Index));
		}

		private class Tag
		{
			public TokenType Type { get; set; }

			public Match Value { get; set; }
		}

		private struct Pattern
		{
			public TokenType Type;

			public string Value;
		}
	}

	/// <summary>
	/// Root of the node tree; nodes reach IsHtml and CultureInfo through their Document reference
	/// while rendering.
	/// </summary>
	internal class Document : IParentNode, INode
	{
		public IList<IChildNode> Childs { get; set; }

		public bool IsHtml { get; set; }

		public CultureInfo CultureInfo { get; set; }

		public Document()
		{
			Childs = new List<IChildNode>();
		}

		/// <summary>
		/// Builds the tree with currentParent as the open block. A start tag is added to the tree
		/// and becomes the parent. An end tag steps back to the opener's Parent. An end tag with no
		/// open block fails the cast to IChildNode, and an unclosed block keeps all the remaining
		/// nodes.
		/// </summary>
		public void Parse(string template)
		{
			IParentNode currentParent = this;
			Analyser analyser = new Analyser(template);
			while (!analyser.AtEnd)
			{
				Token token = analyser.GetToken();
				IChildNode node = null;
				switch (token.Type)
				{
					case TokenType.TEXT:
						node = new TextNode();
						break;
					case TokenType.ATTRIBUTE:
						node = new AttributeNode();
						break;
					case TokenType.INSERT_START:
						node = new InsertNode();
						break;
					case TokenType.REPEAT_START:
						node = new RepeatNode();
						break;
				}
				if (node != null)
				{
					node.Document = this;
					node.Parse(token.Value);
					currentParent.Childs.Add(node);
					if (token.Type == TokenType.INSERT_START || token.Type == TokenType.REPEAT_START)
					{
						// Only block nodes get Parent set, because only they are stepped back
						// through.
						node.Parent = currentParent;
						currentParent = (IParentNode)node;
					}
				}
				if (token.Type == TokenType.INSERT_END || token.Type == TokenType.REPEAT_END)
				{
					currentParent = ((IChildNode)currentParent).Parent;
				}
			}
		}

		public string Render(IExportable Entity, Context DB)
		{
			string str = string.Empty;
			foreach (IChildNode childNode in Childs)
			{
				str = string.Concat(str, childNode.Render(Entity, DB));
			}
			return str;
		}
	}

	public class Expression
	{
		public OperandType Operand { get; set; }

		public string Value { get; set; }

		public string Variable { get; set; }
	}

	internal class AttributeNode : IChildNode, INode
	{
		public Document Document { get; set; }

		public IParentNode Parent { get; set; }

		public string Name { get; set; }

		public void Parse(string Value)
		{
			Name = Value;
		}

		/// <summary>
		/// Name keeps its brackets, such as "[title]", and is passed to TextResolver unchanged.
		/// </summary>
		public string Render(IExportable Entity, Context DB)
		{
			TextResolver textResolver = new TextResolver(DB, Document.CultureInfo);
			string str = textResolver.Resolve(Name, Entity);
			if (Document.IsHtml)
			{
				str = str.Replace(Environment.NewLine, "<br />");
			}
			return str;
		}
	}

	internal class InsertNode : ParentNode, IChildNode, INode
	{
		public Document Document { get; set; }

		public IParentNode Parent { get; set; }

		public IList<Expression> Expressions { get; set; }

		public override void Parse(string Value)
		{
			Expressions = GetWhenExpressions(Value);
		}

		/// <summary>
		/// Renders the children once if every when condition holds for the current entity; with no
		/// conditions it always renders.
		/// </summary>
		public override string Render(IExportable Entity, Context DB)
		{
			string str = string.Empty;
			if (ValidateExpressions(Entity, Expressions))
			{
				foreach (IChildNode childNode in Childs)
				{
					str = string.Concat(str, childNode.Render(Entity, DB));
				}
			}
			return str;
		}
	}

	internal class RepeatNode : ParentNode, IChildNode, INode
	{
		public Document Document { get; set; }

		public IParentNode Parent { get; set; }

		public IList<Expression> Expressions { get; set; }

		public string Separator { get; set; }

		public string Source { get; set; }

		/// <summary>
		/// Property values come from the lowercased tag and are trimmed, so Source="Entries" gives
		/// "entries" and Separator=", " gives ",".
		/// </summary>
		public override void Parse(string Value)
		{
			Expressions = GetWhenExpressions(Value);
			Source = GetProperty("Source", Value);
			Separator = GetProperty("Separator", Value);
		}

		/// <summary>
		/// Resolves Source against the entity and renders the children for each item whose
		/// conditions hold. A null collection returns null, not an empty string. The separator, or
		/// a newline if none was given, follows every rendered item except the one that is, by
		/// reference, the list's last element.
		/// </summary>
		public override string Render(IExportable entity, Context context)
		{
			Platform.Text.Resolve.CollectionResolver collectionResolver = new Platform.Text.Resolve.CollectionResolver(context);
			string str = null;
			IList<IExportable> entities = collectionResolver.Resolve(entity, Source);
			if (entities != null)
			{
				foreach (IExportable item in entities)
				{
					if (!ValidateExpressions(item, Expressions))
					{
						continue;
					}
					foreach (IChildNode child in Childs)
					{
						str = string.Concat(str, child.Render(item, context));
					}
					if (item == entities.Last())
					{
						continue;
					}
					str = string.Concat(str, Separator ?? Environment.NewLine);
				}
			}
			return str;
		}
	}

	internal class TextNode : IChildNode, INode
	{
		public Document Document { get; set; }

		public IParentNode Parent { get; set; }

		public string Value { get; set; }

		public void Parse(string Value)
		{
			this.Value = Value;
		}

		public string Render(IExportable Entity, Context DB)
		{
			return Value;
		}
	}

	internal abstract class ParentNode : IParentNode, INode
	{
		public IList<IChildNode> Childs { get; set; }

		public ParentNode()
		{
			Childs = new List<IChildNode>();
		}

		public abstract void Parse(string Value);

		/// <summary>
		/// Finds Name="value" in the lowercased tag. For &lt;ralvaro_repeat Source="Entries"&gt;,
		/// the name "Source" matches source="entries" and returns "entries". Spaces around = are
		/// allowed. A missing property or empty quotes gives null.
		/// </summary>
		protected string GetProperty(string Name, string Tag)
		{
			string str = null;
			Match match = Regex.Match(Tag.ToLower(), string.Concat(Name.ToLower(), " *= *\"[^\"]+\""));
			if (match.Success)
			{
				match = Regex.Match(match.Value, "\".*\"");
				// Drops the opening and the closing quote, then trims the rest.
				str = match.Value.Substring(1, match.Length - 2).Trim();
			}
			return str;
		}

		/// <summary>
		/// For when="status == 'paid' and type != 'x'", the Clause regex captures each expression.
		/// The Expression regex then splits each one into variable, operator and value, which gives
		/// two Expressions. Values are lowercase because GetProperty lowercases the tag, and
		/// captures that fail to split are skipped.
		/// </summary>
		protected IList<Expression> GetWhenExpressions(string Value)
		{
			List<Expression> expressions = new List<Expression>();
			string property = GetProperty("when", Value);
			if (property != null)
			{
				Match match = Regex.Match(property, Patterns.Clause);
				if (match.Success)
				{
					foreach (Capture capture in match.Groups["expression"].Captures)
					{
						Match expressionMatch = Regex.Match(capture.Value, Patterns.Expression);
						if (!expressionMatch.Success)
						{
							continue;
						}
						Expression expression = new Expression
						{
							Operand = ParseOperand(expressionMatch.Groups["operator"].Value),
							Value = expressionMatch.Groups["value"].Value,
							Variable = expressionMatch.Groups["variable"].Value
						};
						expressions.Add(expression);
					}
				}
			}
			return expressions;
		}

		private OperandType ParseOperand(string Value)
		{
			switch (Value)
			{
				case "==":
					return OperandType.Equal;
				case "!=":
					return OperandType.NonEqual;
				default:
					return OperandType.Equal;
			}
		}

		public abstract string Render(IExportable Entity, Context DB);

		/// <summary>
		/// All conditions must hold, and an empty list passes. Comparisons use ordinal,
		/// case-sensitive string equality, so a null attribute fails every == test and passes every
		/// != test.
		/// </summary>
		protected bool ValidateExpressions(IExportable entity, IList<Expression> expressions)
		{
			foreach (Expression expression in expressions)
			{
				OperandType operand = expression.Operand;
				if (operand == OperandType.Equal)
				{
					if (entity.GetAttribute(expression.Variable) != expression.Value)
					{
						return false;
					}
				}
				else if (operand == OperandType.NonEqual && entity.GetAttribute(expression.Variable) == expression.Value)
				{
					return false;
				}
			}
			return true;
		}
	}

	public class Patterns
	{
		private static string _Operator;

		private static string _Value;

		private static string _Variable;

		/// <summary>
		/// Expands to one expression group followed by any number of " and " plus another; because
		/// the group name repeats, .NET collects every expression in that one group's Captures.
		/// </summary>
		public static string Clause 
		{ 
			get 
			{ 
				return string.Format
					(
						"{0}( +and +{0})*",
						ExpressionGroup
					); 
			} 
		}

		/// <summary>
		/// Has the same shape as ExpressionPart but with named groups, and is applied to one
		/// captured expression. For "type != 'x'", variable is "type", operator is "!=" and value
		/// is "x".
		/// </summary>
		public static string Expression
		{
			get
			{
				return string.Format
					(
						"{0} +{1} +\'{2}\'",
						VariableGroup,
						OperatorGroup,
						ValueGroup
					);
			}
		}

		private static string ExpressionGroup 
		{ 
			get
			{ 
				return string.Format
					(
						"(?<expression>{0})",
						ExpressionPart
					); 
			} 
		}

		private static string ExpressionPart 
		{ 
			get
			{ 
				return string.Format
					(
						"{0} +{1} +\'{2}\'",
						_Variable,
						_Operator,
						_Value
					); 
			} 
		}

		private static string OperatorGroup 
		{ 
			get 
			{ 
				return string.Format
					(
						"(?<operator>{0})",
						_Operator
					); 
			} 
		}

		private static string ValueGroup 
		{ 
			get 
			{
				return string.Format
					(
						"(?<value>{0})",
						_Value
					); 
			} 
		}

		private static string VariableGroup 
		{ 
			get 
			{
				return string.Format
					(
						"(?<variable>{0})",
						_Variable
					); 
			} 
		}

		static Patterns()
		{
			Patterns._Operator = "(!=|==)";
			Patterns._Value = "\\S*";
			Patterns._Variable = "\\S+";
		}
	}

	public class Token
	{
		public TokenType Type
		{
			get;
			set;
		}

		public string Value
		{
			get;
			set;
		}
	}
}
