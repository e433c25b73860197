using Ralvaro.Model;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Ralvaro.Platform.Database
{
    /// <summary>
    /// Maps a document template with its content, title, output title, copies, optional background
    /// image and flags. It implements ISequence by reading and writing Sequence directly. That lets
    /// shared ordering code reorder templates without knowing this type.
    /// </summary>
    [Table("document_template")]
    public class DocumentTemplate : ISequence
    {
        [Key]
        public int Id { get; set; }
        public string Scope { get; set; }
        public string Title { get; set; }
        public string OutputTitle { get; set; }
        public string Content { get; set; }
        public bool Collated { get; set; }
        public int Sequence { get; set; }
        /// <summary>
        /// Defaults to one copy, so a newly created template prints once unless changed.
        /// </summary>
        public short Copies { get; set; } = 1;
        public short Version { get; set; }
        public byte[] BackgroundImage { get; set; }
        public bool IsCollection { get; set; }
        public virtual DocumentTemplateInvoiceType? InvoiceType { get; set; }
        public bool HasDateRange { get; set; }
        /// <summary>
        /// New templates start enabled; a false value has to be set on purpose.
        /// </summary>
        public bool Enabled { get; set; } = true;

        public int GetSequence()
        {
            return Sequence;
        }

        public void SetSequence(int value)
        {
            Sequence = value;
        }
    }
}
