/*
 * File-dialog request: a start directory, a suggested file name, and a FileType that Helper turns
 * into the dialog's filter.
 */
namespace WinFormToolkit
{
    public enum FileType
    {
        CBK,
        CSV,
        P12,
        PDF,
        SLN,
        SQL,
        XML,
        XLS,
        XLSX,
        ZIP
    }

    public class FileDialogQuery
    {
        public string Directory { get; set; }
        public string FileName { get; set; }
        public FileType Type { get; set; }
    }
}
