using System;
using System.Linq;
using System.Windows.Forms;

namespace WinFormToolkit
{
    /// <summary>
    /// Restores and saves a form's window state, size and location through caller-supplied
    /// accessors, so the caller decides where the values live.
    /// </summary>
    public class FormStateManager
    {
        private readonly Func<System.Drawing.Point> locationGetter;
        private readonly Action<System.Drawing.Point> locationSetter;
        private readonly Func<System.Drawing.Size> sizeGetter;
        private readonly Action<System.Drawing.Size> sizeSetter;
        private readonly Func<FormWindowState> stateGetter;
        private readonly Action<FormWindowState> stateSetter;

        public FormStateManager(
            Func<System.Drawing.Point> locationGetter,
            Action<System.Drawing.Point> locationSetter,
            Func<System.Drawing.Size> sizeGetter,
            Action<System.Drawing.Size> sizeSetter,
            Func<FormWindowState> stateGetter,
            Action<FormWindowState> stateSetter)
        {
            this.locationGetter = locationGetter;
            this.locationSetter = locationSetter;
            this.sizeGetter = sizeGetter;
            this.sizeSetter = sizeSetter;
            this.stateGetter = stateGetter;
            this.stateSetter = stateSetter;
        }

        public void LoadFormState(Form form)
        {
            // A saved Minimized state is skipped entirely, and the form opens with its own
            // defaults rather than minimized.
            if (stateGetter() != FormWindowState.Minimized)
            {
                form.WindowState = stateGetter();

                // Size is restored only for sizable borders; fixed-size forms keep their designed
                // size. A size never saved (empty) keeps it too: Windows would raise it to the
                // minimum size, Mono lays the controls out at 0 x 0 and fails to paint them.
                if (form.FormBorderStyle == FormBorderStyle.Sizable && !sizeGetter().IsEmpty)
                {
                    form.Size = sizeGetter();
                }

                // The location is applied only if its top-left point lies in some screen's working
                // area, with a manual start position (Mono centres a CenterScreen form after Load).
                // A position saved on a monitor that is no longer attached falls back to centring.
                if (Screen.AllScreens.Any(s => s.WorkingArea.Contains(locationGetter())))
                {
                    form.StartPosition = FormStartPosition.Manual;
                    form.Location = locationGetter();
                }
                else
                {
                    form.StartPosition = FormStartPosition.CenterScreen;
                }
            }
        }

        /// <summary>
        /// For maximized or minimized windows, RestoreBounds is stored instead, so the next restore
        /// returns to the normal-window bounds rather than the full screen.
        /// </summary>
        public void SaveFormState(Form form)
        {
            stateSetter(form.WindowState);

            if (form.WindowState == FormWindowState.Normal)
            {
                locationSetter(form.Location);
                sizeSetter(form.Size);
            }
            else
            {
                locationSetter(form.RestoreBounds.Location);
                sizeSetter(form.RestoreBounds.Size);
            }
        }
    }
}
