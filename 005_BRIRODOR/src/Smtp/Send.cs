/*
 * Sends one notification e-mail per grid item, built from the profile's subject and body
 * templates. SendEmails first loads sender and consignee data for every item's first parcel from
 * the parcels table in batches, attaches it to each item, then sends through a Send instance per
 * item, collecting the parcel IDs that went out and one error line per failure. Each send may log
 * into POP3 first, fills the #...# placeholders, and delivers through the custom socket client or
 * System.Net.Mail as the profile chooses. Test builds a sample item to try a profile's settings.
 */
using BRIRODOR.DataTypes;
using BRIRODOR.Tours;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace BRIRODOR.Smtp
{
    public class Send
    {
        /// <summary>
        /// Supplies the profile, recipient, parcels and parcel data that every step of a single
        /// send reads.
        /// </summary>
        private DgvItem item;

        public Send(DgvItem item)
        {
            this.item = item;
        }

        /// <summary>
        /// A failing item is reported and skipped without stopping later items; errMsg is the error
        /// lines joined by CRLF, an empty string when all succeed.
        /// </summary>
        public static void SendEmails(List<DgvItem> items, out List<long> sentPcls, out string errMsg)
        {
            List<string> errors = new List<string>();
            List<long> sentPcls_tmp = new List<long>();

            var pData = getParcelData(items);

            items.ForEach(i =>
            {
                // The dictionary indexer throws if no row came back for this FirstPclID, which
                // ends the whole loop before any further sends.
                i.ParcelData = pData[i.FirstPclID];

                var smtp = new Send(i);
                string smtp_errMsg;
                if (!smtp.SendEmail(out smtp_errMsg))
                {
                    errors.Add(String.Format("{0} ({1}): {2}", i.Email, i.FirstPclID, smtp_errMsg));
                    // Leaves only this lambda call, so the failed ID is not added to the sent list
                    // and ForEach moves on to the next item.
                    return;
                }
                sentPcls_tmp.Add(i.FirstPclID);
            });

            sentPcls = sentPcls_tmp;
            errMsg = String.Join("\r\n", errors.ToArray());
        }

        /// <summary>
        /// Items are grouped by a running counter divided by 100, so 250 items give groups 0, 1 and
        /// 2 of 100, 100 and 50 items, one query per group. The counter works because the key
        /// selector runs once per item, in order, when the grouping is enumerated.
        /// </summary>
        private static Dictionary<long, ParcelData> getParcelData(List<DgvItem> items)
        {
            var result = new Dictionary<long, ParcelData>();

            int gIndex = 0;
            var groups = items.GroupBy(item => {
                int index = gIndex++;
                return (int)(index / (double)100);
            }).Select(item => item.ToList()).ToList();
            groups.ForEach(g => {
                // Each parcel number is written as an 11-digit, zero-padded quoted string, e.g.
                // 1234 becomes '00000001234', to match the parcelnr column.
                using (var dt = mdlMain.GetDBData(String.Format("SELECT parcelnr, clientnr, " +
                    "from_name, from_address, from_housenumber, from_housenumberinfo, from_zip, from_city, from_country, from_contact, from_phone, " +
                    "to_name, to_address, to_housenumber, to_housenumberinfo, to_zip, to_city, to_country, to_contact, to_phone " +
                    "FROM parcels WHERE parcelnr IN ({0})", String.Join(",",
                    g.Select(i => String.Format("'{0:00000000000}'", i.FirstPclID)).ToArray())), false, null, true, false))
                {
                    // A null or empty result leaves that batch's parcels out of the dictionary.
                    if (dt != null && dt.Rows.Count > 0)
                    {
                        var data = dt.AsEnumerable().Select(r => new ParcelData()
                        {
                            PclID = Convert.ToString(r["parcelnr"]),
                            ClientNr = Convert.ToString(r["clientnr"]),
                            Sender = new ClientData()
                            {
                                Name = Convert.ToString(r["from_name"]),
                                Address = Convert.ToString(r["from_address"]),
                                HouseNumber = Convert.ToString(r["from_housenumber"]),
                                HouseNumberInfo = Convert.ToString(r["from_housenumberinfo"]),
                                ZipCode = Convert.ToString(r["from_zip"]),
                                City = Convert.ToString(r["from_city"]),
                                Country = getCountryRecord(Convert.ToString(r["from_country"])),
                                Contact = Convert.ToString(r["from_contact"]),
                                Phone = Convert.ToString(r["from_phone"]),
                            },
                            Consignee = new ClientData()
                            {
                                Name = Convert.ToString(r["to_name"]),
                                Address = Convert.ToString(r["to_address"]),
                                HouseNumber = Convert.ToString(r["to_housenumber"]),
                                HouseNumberInfo = Convert.ToString(r["to_housenumberinfo"]),
                                ZipCode = Convert.ToString(r["to_zip"]),
                                City = Convert.ToString(r["to_city"]),
                                Country = getCountryRecord(Convert.ToString(r["to_country"])),
                                Contact = Convert.ToString(r["to_contact"]),
                                Phone = Convert.ToString(r["to_phone"]),
                            }
                        }).ToList();
                        // The key is parsed back from parcelnr, so '00000001234' becomes 1234 and
                        // matches FirstPclID; a repeated parcel number overwrites the earlier
                        // entry, and a non-numeric one makes long.Parse throw.
                        data.ForEach(i => result[long.Parse(i.PclID)] = i);
                    }
                }
            });

            return result;
        }

        /// <summary>
        /// Returns null when the name is not known to Countries.
        /// </summary>
        private static CountryRecord getCountryRecord(string countryName)
        {
            CountryRecord cr;
            if (Countries.This.GetRecord(countryName, out cr)) return cr;
            return null;
        }

        /// <summary>
        /// Sends one sample message to the profile's own sender address and reports the outcome in
        /// a message box. The two sample parcels, 1500 and 752 EUR, make #COD# read "2252 EUR";
        /// both zip codes are null when no tour record exists for the country.
        /// </summary>
        public static void Test(AppSettings.SmtpSettings_Type s)
        {
            var country = getSampleCountryRecord();
            var t = ToursUtil.This.GetFirstRecord(country.CtrCode);

            var item = new DgvItem()
            {
                Profile = s,
                FirstPclID = 1,
                Email = s.Sender_Address,
                Imported = DateTime.Now.Date.ToShortDateString(),
                ClientRef = "872124552/211",
                Content = "Sample content",
                Pcls = new List<DgvItem_OnePcl>(new DgvItem_OnePcl[] {
                new DgvItem_OnePcl()
                {
                    PclID = 1, CODAmount = 1500, Curr = "EUR" },
                new DgvItem_OnePcl()
                {
                    PclID = 2, CODAmount = 752, Curr = "EUR"  }
                }),
                ParcelData = new ParcelData()
                {
                    Sender = new ClientData()
                    {
                        Name = "Sender name",
                        ZipCode = t?.ZipCode,
                        Address = "Sender address",
                        HouseNumber = "Sender housenumber",
                        HouseNumberInfo = "Sender housenumberinfo",
                        City = "Sender City",
                        Country = country,
                        Contact = "Sender contact",
                        Phone = "Sender phone",
                    },
                    Consignee = new ClientData()
                    {
                        Name = "Consignee name",
                        ZipCode = t?.ZipCode,
                        Address = "Consignee address",
                        HouseNumber = "Consignee housenumber",
                        HouseNumberInfo = "Consignee housenumberinfo",
                        City = "Consignee city",
                        Country = country,
                        Contact = "Consignee contact",
                        Phone = "Consignee phone",
                    },
                    ClientNr = String.Format("{0}0000001", mdlMain.CtrCodeToCNr(country.CtrCode)),
                },
            };

            string errMsg;
            var smtp = new Send(item);
            if (!smtp.SendEmail(out errMsg))
            {
                MessageBox.Show(errMsg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                MessageBox.Show(mdlMain.GetMsg("EmailSent"), mdlMain.GetMsg("InfoTitle"), MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Prefers the configured default country, otherwise looks up "HU"; returns null when
        /// neither is found.
        /// </summary>
        private static CountryRecord getSampleCountryRecord()
        {
            if (Countries.This.DefaultCountry != null)
                return Countries.This.DefaultCountry;

            CountryRecord cr = null;
            Countries.This.GetRecord("HU", out cr);
            return cr;
        }

        /// <summary>
        /// When POP3 authorization is enabled, the login must succeed before any SMTP traffic; the
        /// POP3 object is disposed right after logging in, and a failed login returns its
        /// LastErrMsg without sending. The subject gets plain parcel numbers, while the body gets
        /// tracking links and is then turned into HTML.
        /// </summary>
        public bool SendEmail(out string errMsg)
        {
            errMsg = null;

            if (this.item.Profile.POP3Auth != null && this.item.Profile.POP3Auth.Enabled)
            {
                var pop3 = new Utility.POP3Authorization(this.item.Profile.POP3Auth.Host, this.item.Profile.POP3Auth.Port, this.item.Profile.POP3Auth.UserName, this.item.Profile.POP3Auth.Password);
                using (pop3)
                {
                    if (!pop3.Login())
                    {
                        errMsg = pop3.LastErrMsg;
                        return false;
                    }
                }
            }

            var subject = replaceVariables(this.item.Profile.Subject, true);
            var body = mdlMain.GetHtmlBodyFromText(replaceVariables(this.item.Profile.Body, false));

            return sendEmail(this.item.Email, subject, body, out errMsg);
        }

        /// <summary>
        /// CustomSMTP selects the socket-based Utility client; otherwise System.Net.Mail is used.
        /// </summary>
        private bool sendEmail(string to, string subject, string body, out string errMsg)
        {
            if (this.item.Profile.CustomSMTP)
                return sendEmail_Socket(to, subject, body, out errMsg);
            else
                return sendEmail_DotNet(to, subject, body, out errMsg);
        }

        /// <summary>
        /// Steps run connect, then login only when AuthReq, then send, stopping at the first one
        /// that returns false. In that case false comes back with errMsg still null; only an
        /// exception fills errMsg.
        /// </summary>
        private bool sendEmail_Socket(string to, string subject, string body, out string errMsg)
        {
            try
            {
                errMsg = null;

                var smtp = new Utility.SmtpClient();

                using (smtp)
                {
                    if (!smtp.Connect(this.item.Profile.Host, this.item.Profile.Port, this.item.Profile.SSLReq)) return false;
                    if (this.item.Profile.AuthReq && !smtp.Login(this.item.Profile.UserName, this.item.Profile.Password, this.item.Profile.SSLReq)) return false;
                    if (!smtp.SendEmail(this.item.Profile.Sender_Name, this.item.Profile.Sender_Address, to, this.item.Profile.CC, this.item.Profile.BCC, subject, body)) return false;
                }

                return true;
            }
            catch (Exception ex)
            {
                errMsg = ex.Message;
            }

            return false;
        }

        private bool sendEmail_DotNet(string to, string subject, string body, out string errMsg)
        {
            try
            {
                // The body is always sent as HTML, matching what SendEmail built.
                var msg = new System.Net.Mail.MailMessage(
                    new System.Net.Mail.MailAddress(this.item.Profile.Sender_Address, this.item.Profile.Sender_Name),
                    new System.Net.Mail.MailAddress(to))
                {
                    IsBodyHtml = true,
                    Subject = subject,
                    Body = body,
                };

                using (msg)
                {
                    // CC and BCC are given to MailAddressCollection.Add as whole strings, which
                    // accepts several comma-separated addresses.
                    if (!String.IsNullOrEmpty(this.item.Profile.CC)) msg.CC.Add(this.item.Profile.CC);
                    if (!String.IsNullOrEmpty(this.item.Profile.BCC)) msg.Bcc.Add(this.item.Profile.BCC);

                    var smtpclient = new System.Net.Mail.SmtpClient(this.item.Profile.Host, this.item.Profile.Port)
                    {
                        EnableSsl = this.item.Profile.SSLReq,
                    };

                    if (this.item.Profile.AuthReq)
                        smtpclient.Credentials = new System.Net.NetworkCredential(this.item.Profile.UserName, this.item.Profile.Password);

                    // Any failure here, including a server rejection, surfaces as an exception
                    // caught below and becomes errMsg.
                    smtpclient.Send(msg);
                }

                errMsg = null;

                return true;
            }
            catch (Exception ex)
            {
                errMsg = ex.Message;
                return false;
            }
        }

        /// <summary>
        /// Replaces each #...# token in sequence with values from the item. Subject mode inserts
        /// plain formatted parcel numbers; body mode passes each number through the format string
        /// from GetTTLink, so that string must contain {0}. Pcls must be non-empty and both sides
        /// of ParcelData must have a country record, or the calls below throw.
        /// </summary>
        private string replaceVariables(string template, bool forSubject)
        {
            string result = template;

            result = result.Replace("#PickupDate#", this.item.Imported);
            // Sums all COD amounts but labels them with the first parcel's currency, e.g. 1500 and
            // 752 EUR give "2252 EUR".
            result = result.Replace("#COD#", String.Format("{0} {1}", this.item.Pcls.Sum(i => i.CODAmount), this.item.Pcls.First().Curr));

            if (forSubject)
            {
                result = result.Replace("#ParcelNr#", mdlMain.ParcelNrFormat(this.item.FirstPclID));
                result = result.Replace("#ParcelNr_List#", String.Join(", ", this.item.Pcls.Select(i => mdlMain.ParcelNrFormat(i.PclID)).ToArray()));
                result = result.Replace("#COD_List#", String.Join(", ", this.item.Pcls.Select(i => String.Format("{0} ({1} {2})", mdlMain.ParcelNrFormat(i.PclID), i.CODAmount, i.Curr)).ToArray()));
            }
            else
            {
                result = result.Replace("#ParcelNr#", String.Format(mdlMain.GetTTLink(this.item.ParcelData.Sender.Country.CtrCode, this.item.ParcelData.Consignee.Country.CtrCode, this.item.ParcelData.ClientNr), mdlMain.ParcelNrFormat(this.item.FirstPclID)));
                result = result.Replace("#ParcelNr_List#", String.Join(", ", this.item.Pcls.Select(i => String.Format(mdlMain.GetTTLink(this.item.ParcelData.Sender.Country.CtrCode, this.item.ParcelData.Consignee.Country.CtrCode, this.item.ParcelData.ClientNr), mdlMain.ParcelNrFormat(i.PclID))).ToArray()));
                result = result.Replace("#COD_List#", String.Join(", ", this.item.Pcls.Select(i => String.Format("{0} ({1} {2})", String.Format(mdlMain.GetTTLink(this.item.ParcelData.Sender.Country.CtrCode, this.item.ParcelData.Consignee.Country.CtrCode, this.item.ParcelData.ClientNr), mdlMain.ParcelNrFormat(i.PclID)), i.CODAmount, i.Curr)).ToArray()));
            }

            result = result.Replace("#From_Name#", this.item.ParcelData.Sender.Name);
            // Street, house number and extra info are joined by spaces and trimmed, so an empty
            // extra part leaves no trailing space, e.g. "Main St 5".
            result = result.Replace("#From_Address#", (this.item.ParcelData.Sender.Address + " " + this.item.ParcelData.Sender.HouseNumber + " " + this.item.ParcelData.Sender.HouseNumberInfo).Trim());
            result = result.Replace("#From_City#", this.item.ParcelData.Sender.City);
            result = result.Replace("#From_Zipcode#", this.item.ParcelData.Sender.ZipCode);
            result = result.Replace("#From_Country#", this.item.ParcelData.Sender.Country.GetFullName("EN"));
            // The sender contact is built from the sender's Name, while #To_Contact# uses the
            // consignee's Contact field; both append the phone in parentheses only when it is not
            // empty.
            result = result.Replace("#From_Contact#", this.item.ParcelData.Sender.Name + (!String.IsNullOrEmpty(this.item.ParcelData.Sender.Phone) ? String.Format(" ({0})", this.item.ParcelData.Sender.Phone) : ""));

            result = result.Replace("#To_Name#", this.item.ParcelData.Consignee.Name);
            result = result.Replace("#To_Address#", (this.item.ParcelData.Consignee.Address + " " + this.item.ParcelData.Consignee.HouseNumber + " " + this.item.ParcelData.Consignee.HouseNumberInfo).Trim());
            result = result.Replace("#To_City#", this.item.ParcelData.Consignee.City);
            result = result.Replace("#To_Zipcode#", this.item.ParcelData.Consignee.ZipCode);
            result = result.Replace("#To_Country#", this.item.ParcelData.Consignee.Country.GetFullName("EN"));
            result = result.Replace("#To_Contact#", (!String.IsNullOrEmpty(this.item.ParcelData.Consignee.Contact) ? this.item.ParcelData.Consignee.Contact : "") + (!String.IsNullOrEmpty(this.item.ParcelData.Consignee.Phone) ? String.Format(" ({0})", this.item.ParcelData.Consignee.Phone) : ""));

            result = result.Replace("#Content#", this.item.Content);

            result = result.Replace("#ClientRef#", this.item.ClientRef);

            // Counts all parcels of the item, not only the first one.
            result = result.Replace("#Count#", this.item.Pcls.Count.ToString());

            return result;
        }
    }
}
