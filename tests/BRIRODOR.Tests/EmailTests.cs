/*
 * Tests consignee e-mail through the single test-mail form and the bulk-sending form. Each body
 * runs in the program's process with a fresh TestDb and a MailServers pair. MailServers starts an
 * SMTP server and a POP3 server through scripts/mail.sh on free ports, and Received returns the
 * raw text of every message the SMTP server stored, so assertions check headers and body as sent.
 * Forms are driven by setting their controls and calling handlers through Ui.Click, while
 * Ui.Answering returns the titles of the message boxes a handler shows, in order. Settings pass
 * between forms through ClientEmail attributes in mdlXml and through AppSettings profiles.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using BRIRODOR.Smtp;
using Xunit;

namespace BRIRODOR.Tests
{
    /// <summary>Consignee e-mails through the program's forms, to fresh mail servers of this machine (scripts/mail.sh).</summary>
    public class EmailTests
    {
        [Fact] public void TestMail_UsesTheSavedSettings_AndReachesTheSmtpServer() => AppFolder.InProgram<EmailTests>(nameof(TestMailBody));
        public static void TestMailBody()
        {
            using (var mail = new MailServers())
            using (new TestDb())
            {
                // This form only saves the settings. It is disposed before the next one is built,
                // so the later forms must read them back from what was saved.
                using (var f = new frmSendClientEmail())
                {
                    f.Show();
                    f.txtMailServer.Text = "127.0.0.1";
                    f.txtSMTPPort.Text = mail.Smtp.ToString();
                    f.txtUserName.Text = MailServers.User;
                    f.txtPassword.Text = MailServers.Password;
                    f.txtFrom.Text = "shop@example.hu";
                    f.txtBCC.Text = "archive@example.hu";
                    f.txtSubject.Text = "Your parcel is on its way";
                    Ui.Click(f, "btnSave_Click");
                }
                // The saved Pwd attribute must differ from the typed password.
                Assert.NotEqual(MailServers.Password, mdlXml.GetXmlAttr("ClientEmail", "Pwd"));
                // POP3 before SMTP, and the program's own SMTP client.
                mdlXml.SetXmlAttr("ClientEmail", "POP3Host", "127.0.0.1");
                // A POP3 host in the settings makes the test send log in over POP3 before using
                // SMTP.
                mdlXml.SetXmlAttr("ClientEmail", "POP3Port", mail.Pop3.ToString());
                mdlXml.SetXmlAttr("ClientEmail", "SpecClient", "1");
                using (var f = new frmSendClientEmail())
                {
                    f.Show();
                    // A single Information box means the test mail went out without any warning or
                    // error.
                    Assert.Equal(new[] { "Information" }, Ui.Answering(() => Ui.Click(f, "btnSendTest_Click")));
                }
                // The BCC address appears only among the envelope recipients that the server
                // records in X-RcptTo, never as a Bcc header. Date must have the fixed day, month,
                // year and time shape with the offset +0000.
                string m = mail.Received().Single();
                Assert.Equal("Your parcel is on its way", MailServers.Subject(m));
                Assert.Contains("X-RcptTo: shop@example.hu, archive@example.hu", m);
                Assert.DoesNotMatch(@"(?m)^Bcc:", m);
                Assert.Matches(@"(?m)^Date: \w{3}, \d{2} \w{3} \d{4} \d{2}:\d{2}:\d{2} \+0000\r?$", m);

                // SSL with the SMTP login: STARTTLS, a new EHLO, then AUTH LOGIN.
                mail.TrustCertificate();
                mdlXml.SetXmlAttr("ClientEmail", "POP3Host", "");
                using (var f = new frmSendClientEmail())
                {
                    f.Show();
                    f.txtMailServer.Text = "localhost";
                    f.chbUseSSL.Checked = true;
                    Assert.Equal(new[] { "Information" }, Ui.Answering(() => Ui.Click(f, "btnSendTest_Click")));
                }
                // Two messages in total: the earlier test mail plus the one sent over SSL.
                Assert.Equal(2, mail.Received().Length);
            }
        }

        [Fact] public void SendEmails_AfterThePop3Login_MailsEachConsigneeTheTrackingLink_AndMarksTheParcels() => AppFolder.InProgram<EmailTests>(nameof(SendEmailsBody));
        public static void SendEmailsBody()
        {
            using (var mail = new MailServers())
            using (new TestDb())
            {
                string[] nrs = parcels();
                AppSettings.This.LoadDefaultSmtpSettings();
                var p = profile("Delivery", mail.Smtp);
                p.POP3Auth = new AppSettings.POP3Auth { Enabled = true, Host = "127.0.0.1", Port = mail.Pop3, UserName = MailServers.User, Password = "wrong" };
                using (var f = new FrmSendEmails())
                {
                    f.Show();
                    Ui.Click(f, "btnSelect_All_Click");
                    // A wrong POP3 password ends in an Error box with nothing sent. The same click
                    // succeeds once the password is corrected.
                    Assert.Equal(new[] { "Warning", "Error" }, Ui.Answering(() => Ui.Click(f, "btnSendEmails_Click")));
                    Assert.Empty(mail.Received());
                    p.POP3Auth.Password = MailServers.Password;
                    Assert.Equal(new[] { "Warning", "Information" }, Ui.Answering(() => Ui.Click(f, "btnSendEmails_Click")));
                }
                foreach (string nr in nrs)
                {
                    // #ParcelNr# becomes the number in the subject and a tracking link in the
                    // body. The link carries the parcel number and the country HU.
                    string m = mail.Received().Single(r => MailServers.Subject(r) == "Delivery " + nr);
                    Assert.Contains($"X-RcptTo: c{nr}@example.hu", m);
                    Assert.Contains($"<a href=\"https://online.parcel-carrier.example/tt?pclid={nr}&ctr=HU\">{nr}</a>", m);
                }
                // Every seeded parcel must have emailsent set once its mail has gone out.
                Assert.Equal(0, mdlMain.GetDBData("SELECT * FROM parcels WHERE emailsent IS NULL").Rows.Count);
            }
        }

        /// <summary>Two printed parcels that wait for their e-mail; gives their numbers.</summary>
        static string[] parcels()
        {
            // firstpnr equals parcelnr and pcount is 1, so each number is a one-parcel shipment.
            // Each address embeds its number, which lets every message be matched to its parcel.
            string[] nrs = { "20212345678", "20212345689" };
            foreach (string nr in nrs)
                mdlMain.ExecOnDB("INSERT INTO parcels (parcelnr, firstpnr, pcount, clientnr, from_name, from_country, to_name, to_country, cod, curr, email, sendemail, printed) " +
                    $"VALUES ('{nr}', '{nr}', 1, '360000001', 'Shop', 'HU-Hungary', 'Buyer', 'HU-Hungary', 0, 'HUF', 'c{nr}@example.hu', 1, '2026.01.02-10:00:00')");
            return nrs;
        }

        /// <summary>The default profile of that ID, sending to the given SMTP port with the subject "ID parcel number".</summary>
        static AppSettings.SmtpSettings_Type profile(string id, int smtpPort)
        {
            // First throws if no profile has that ID. The returned object is the one held in
            // AppSettings, so these edits change what the form reads.
            var p = AppSettings.This.SendEmails.SmtpSettings.First(s => s.ID == id);
            p.Host = "127.0.0.1";
            p.Port = smtpPort;
            p.Sender_Address = "shop@example.hu";
            p.Subject = id + " #ParcelNr#";
            p.Body = "Follow it: #ParcelNr#";
            return p;
        }

        [Fact] public void ProfileChosenInARow_SendsThatRowWithIt() => AppFolder.InProgram<EmailTests>(nameof(RowProfileBody));
        public static void RowProfileBody()
        {
            using (var mail = new MailServers())
            using (new TestDb())
            {
                parcels();
                AppSettings.This.LoadDefaultSmtpSettings();
                profile("Delivery", mail.Smtp);
                profile("Pickup", mail.Smtp);
                using (var f = new FrmSendEmails())
                {
                    f.Show();
                    // After Select All, the second row's profile is changed through the cell's
                    // combo editor. The ids come from the bound rows in grid order, and the sorted
                    // subjects match regardless of the order the mails arrive in.
                    var dgv = (DataGridView)f.Controls.Find("dgvList", true)[0];
                    Ui.Click(f, "btnSelect_All_Click");
                    dgv.CurrentCell = dgv["colProfile", 1];
                    dgv.BeginEdit(false);
                    var cmb = (ComboBox)dgv.EditingControl;
                    cmb.SelectedIndex = cmb.FindStringExact("Pickup");
                    var ids = dgv.Rows.Cast<DataGridViewRow>().Select(r => ((DgvItem)r.DataBoundItem).FirstPclID).ToArray();
                    Assert.Equal(new[] { "Warning", "Information" }, Ui.Answering(() => Ui.Click(f, "btnSendEmails_Click")));
                    Assert.Equal(new[] { "Delivery " + ids[0], "Pickup " + ids[1] }, mail.Received().Select(MailServers.Subject).OrderBy(x => x));
                }
                Assert.Equal(0, mdlMain.GetDBData("SELECT * FROM parcels WHERE emailsent IS NULL").Rows.Count);
            }
        }

        [Fact] public void DeletingAProfile_LeavesTheFormUsable() => AppFolder.InProgram<EmailTests>(nameof(DeleteProfileBody));
        public static void DeleteProfileBody()
        {
            using (new TestDb())
            {
                AppSettings.This.LoadDefaultSmtpSettings();
                // Extra is added after the two defaults, so it sits at index 2 in the profile
                // list.
                AppSettings.This.SendEmails.SmtpSettings.Add(new AppSettings.SmtpSettings_Type { ID = "Extra" });
                using (var f = new FrmSendEmails())
                {
                    f.Show();
                    var cmb = (ComboBox)f.Controls.Find("cmbProfiles", true)[0];
                    cmb.SelectedIndex = 2;
                    // Removing the profile must show exactly one message box.
                    Assert.Single(Ui.Answering(() => Ui.Click(f, "btnRemoveProfile_Click")));
                    // Queued UI updates run here, before the combo box is checked for the two
                    // remaining profiles and for a selection that still works.
                    Application.DoEvents();
                    Assert.Equal(new[] { "Delivery", "Pickup" }, cmb.Items.Cast<AppSettings.SmtpSettings_Type>().Select(s => s.ID));
                    cmb.SelectedIndex = 0;
                    Assert.Equal("Delivery", ((AppSettings.SmtpSettings_Type)cmb.SelectedItem).ID);
                }
            }
        }
    }

    /// <summary>Fresh mail servers on free ports: aiosmtpd (SMTP) keeps each mail, Dovecot (POP3) knows one user.</summary>
    sealed class MailServers : IDisposable
    {
        /// <summary>
        /// The POP3 user and password handed to mail.sh, which the bodies also type into the forms.
        /// </summary>
        public const string User = "shop", Password = "secret";
        /// <summary>
        /// Field initializers run before the constructor body, so the folder and both free ports
        /// exist by the time run starts the servers.
        /// </summary>
        readonly string dir = AppFolder.NewTempDir();
        public readonly int Smtp = AppFolder.FreePort(), Pop3 = AppFolder.FreePort();

        /// <summary>
        /// The start-up script must exit with 0, or the body fails before any form is opened.
        /// </summary>
        public MailServers() => Assert.Equal(0, run($"{Smtp} {Pop3} {User} {Password}"));

        public string[] Received()
        {
            string d = Path.Combine(dir, "Maildir", "new");
            // The folder appears only with the first stored message, so until then the result is
            // an empty array.
            return Directory.Exists(d) ? Directory.GetFiles(d).Select(File.ReadAllText).ToArray() : new string[0];
        }

        /// <summary>
        /// Takes the first Subject header. decode turns each UTF-8 base64 encoded word back into
        /// text and leaves any other encoding as it is.
        /// </summary>
        public static string Subject(string mail) => decode(Regex.Match(mail, @"^Subject: (.*?)\r?$", RegexOptions.Multiline).Groups[1].Value);

        static string decode(string s) => Regex.Replace(s, @"=\?utf-8\?B\?(.*?)\?=", m => Encoding.UTF8.GetString(Convert.FromBase64String(m.Groups[1].Value)), RegexOptions.IgnoreCase);

        /// <summary>Lets Mono accept the SMTP server's certificate, in the trust store of this config folder.</summary>
        public void TrustCertificate()
        {
            // cert-sync adds the server's cert.pem from the mail folder to the user trust store.
            using (var p = Process.Start(new ProcessStartInfo("cert-sync", $"--quiet --user \"{Path.Combine(dir, "cert.pem")}\"") { UseShellExecute = false }))
                p.WaitForExit();
        }

        /// <summary>
        /// Stops the servers started for this folder.
        /// </summary>
        public void Dispose() => run("stop");

        int run(string args)
        {
            string script = Path.Combine(AppFolder.Dir, "..", "scripts", "mail.sh");
            // The script gets the mail folder first, then either the ports and login or "stop".
            using (var p = Process.Start(new ProcessStartInfo("bash", $"\"{script}\" \"{dir}\" {args}") { UseShellExecute = false }))
            {
                p.WaitForExit();
                return p.ExitCode;
            }
        }
    }
}
