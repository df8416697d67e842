/*
 * A small modal dialog, built in code, that asks for one line of text, shows the title as both
 * caption and prompt, and prefills the box with value; the caller reads Value after ShowDialog
 * returns.
 */
using System.Windows.Forms;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// Asks for one value: the title is the caption and the prompt, Value is the text entered.
    /// </summary>
    public class FrmInputVal : Form
    {
        private readonly TextBox txtValue = new TextBox() { Left = 12, Top = 32, Width = 296 };

        public FrmInputVal(string title, string value = "")
        {
            Button btnOK = new Button() { Text = "OK", DialogResult = DialogResult.OK, Left = 152, Top = 64 };
            Button btnCancel = new Button() { Text = "Cancel", DialogResult = DialogResult.Cancel, Left = 233, Top = 64 };
            Controls.AddRange(new Control[] { new Label() { Text = title, Left = 12, Top = 9, Width = 296 }, txtValue, btnOK, btnCancel });
            Text = title;
            txtValue.Text = value;
            // Enter presses OK and Escape presses Cancel, and because each button carries a
            // DialogResult, a click closes the modal dialog with that result.
            AcceptButton = btnOK;
            CancelButton = btnCancel;
            ClientSize = new System.Drawing.Size(320, 99);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
        }

        /// <summary>
        /// The text as typed, not trimmed.
        /// </summary>
        public string Value => txtValue.Text;
    }
}
