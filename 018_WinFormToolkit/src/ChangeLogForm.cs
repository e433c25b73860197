/*
 * Modal, read-only window that displays a change-log string passed to ShowDialog(string). The
 * string goes into a docked multiline text box before the form is shown. Pressing Escape or Enter
 * closes the form with a Cancel result. This works because InitializeComponent enables KeyPreview,
 * so the form's KeyDown handler sees those keys before the focused text box does.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace WinFormToolkit
{
    public class ChangeLogForm : Form, IForm<string>
    {
        private IContainer components;
        private TextBox ChangeLogTextBox;

        public ChangeLogForm()
        {
            InitializeComponent();
            KeyDown += ChangeLogForm_KeyDown;
        }

        public DialogResult ShowDialog(string viewModel)
        {
            // Replaces the designer's placeholder text before showing. The call blocks until the
            // dialog closes.
            ChangeLogTextBox.Text = viewModel;

            return ShowDialog();
        }

        private void ChangeLogForm_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape || e.KeyCode == Keys.Enter)
            {
                DialogResult = DialogResult.Cancel;
            }
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.ChangeLogTextBox = new System.Windows.Forms.TextBox();
            this.SuspendLayout();
            // 
            // ChangeLogTextBox
            // 
            this.ChangeLogTextBox.Cursor = System.Windows.Forms.Cursors.Arrow;
            this.ChangeLogTextBox.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ChangeLogTextBox.Font = new System.Drawing.Font("Consolas", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.ChangeLogTextBox.Location = new System.Drawing.Point(0, 0);
            this.ChangeLogTextBox.Multiline = true;
            this.ChangeLogTextBox.Name = "ChangeLogTextBox";
            this.ChangeLogTextBox.ReadOnly = true;
            this.ChangeLogTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.ChangeLogTextBox.Size = new System.Drawing.Size(624, 281);
            this.ChangeLogTextBox.TabIndex = 0;
            this.ChangeLogTextBox.TabStop = false;
            this.ChangeLogTextBox.Text = "Changes here...";
            // 
            // ChangeLogForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(624, 281);
            this.Controls.Add(this.ChangeLogTextBox);
            this.KeyPreview = true;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ChangeLogForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Change Log";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }

    #endregion
}
