/*
 * Dialog for editing POP3 login settings. The constructor stores the given settings, the Load
 * handler copies them into the controls, and the OK handler builds a new settings object from the
 * controls, so a caller reads Settings once the dialog closes with OK.
 */
using System;
using System.Windows.Forms;

namespace BRIRODOR.Smtp
{
    public partial class FrmPOP3Auth : Form
    {
        public AppSettings.POP3Auth Settings { get; private set; }

        public FrmPOP3Auth(AppSettings.POP3Auth pop3Auth)
        {
            InitializeComponent();

            this.Settings = pop3Auth;
        }

        private void FrmPOP3Auth_Load(object sender, EventArgs e)
        {
            if (this.Settings != null)
            {
                this.txtHost.Text = this.Settings.Host;
                // A port of zero or less keeps the designer's default of 110; the control itself
                // only accepts 1 to 65535.
                if (this.Settings.Port > 0) this.numPort.Value = this.Settings.Port;
                this.txtUser.Text = this.Settings.UserName;
                this.txtPassword.Text = this.Settings.Password;
            }
        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            this.Settings = new AppSettings.POP3Auth()
            {
                Host = this.txtHost.Text,
                Port = (int)this.numPort.Value,
                UserName = this.txtUser.Text,
                Password = this.txtPassword.Text,
            };
        }
    }
}
