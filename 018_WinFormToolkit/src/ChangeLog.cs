/*
 * Shows a change-log string in a modal ChangeLogForm and disposes the form after the dialog
 * closes.
 */
using System.Windows.Forms;

namespace WinFormToolkit
{
    public static class ChangeLog
    {
        public static void Show(string changeLog)
        {
            using (var form = new ChangeLogForm())
            {
                form.ShowDialog(changeLog);
            }
        }
    }
}
