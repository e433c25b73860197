/*
 * Shows the standard open, save and folder dialogs and returns the chosen path, or null when the
 * user cancels. The open and save dialogs take a FileDialogQuery. GetFilter turns its Type into
 * the filter string, using a description from the mapping table.
 */
using System.Collections.Generic;
using System.Windows.Forms;

namespace WinFormToolkit
{
    public static class Helper
    {
        public static string OpenFile(FileDialogQuery query)
        {
            // RestoreDirectory is set only when a start directory was given. In that case the
            // process's current directory is put back after the dialog closes.
            var dialog = new OpenFileDialog
            {
                FileName = query.FileName,
                Filter = GetFilter(query.Type),
                InitialDirectory = query.Directory,
                RestoreDirectory = query.Directory != null,
            };

            if (dialog.ShowDialog() == DialogResult.OK)
            {
                return dialog.FileName;
            }

            return null;
        }

        public static string SaveFile(FileDialogQuery query)
        {
            var dialog = new SaveFileDialog
            {
                FileName = query.FileName,
                Filter = GetFilter(query.Type),
                InitialDirectory = query.Directory,
                RestoreDirectory = query.Directory != null,
            };

            if (dialog.ShowDialog() == DialogResult.OK)
            {
                return dialog.FileName;
            }

            return null;
        }

        public static string SelectFolder()
        {
            using (var dialog = new FolderBrowserDialog())
            {
                if (dialog.ShowDialog() == DialogResult.OK)
                {
                    return dialog.SelectedPath;
                }
            }

            return null;
        }

        /// <summary>
        /// Falls back to the enum name when the type has no entry in the table, and always uses the
        /// lower-cased enum name as the extension. So CBK gives "CBK (*.cbk)|*.cbk|All files
        /// (*.*)|*.*", and ZIP gives "ZIP file (*.zip)|*.zip|All files (*.*)|*.*".
        /// </summary>
        private static string GetFilter(FileType type)
        {
            string description;
            if (!_fileTypeMapping.TryGetValue(type, out description))
            {
                description = type.ToString();
            }

            return string.Format("{0} (*.{1})|*.{1}|All files (*.*)|*.*", description, type.ToString().ToLower());
        }

        private static IDictionary<FileType, string> _fileTypeMapping = new Dictionary<FileType, string>
        {
            { FileType.CSV, "CSV soubor" },
            { FileType.P12, "P12 certifikát" },
            { FileType.PDF, "PDF dokument" },
            { FileType.SQL, "SQL skript" },
            { FileType.SLN, "Visual Studio solution" },
            { FileType.XLS, "XLS sešit" },
            { FileType.XLSX, "XLSX sešit" },
            { FileType.XML, "XML dokument" },
            { FileType.ZIP, "ZIP file" },
        };
    }
}
