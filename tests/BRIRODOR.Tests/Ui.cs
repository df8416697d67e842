using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace BRIRODOR.Tests
{
    static class Ui
    {
        /// <summary>Calls a method of target, public or not, by name.</summary>
        public static void Call(object target, string method, params object[] args) =>
            target.GetType().GetMethod(method, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance | BindingFlags.Static).Invoke(target, args);

        /// <summary>Runs a click handler of the form.</summary>
        public static void Click(Form f, string handler) => Call(f, handler, null, EventArgs.Empty);

        /// <summary>Runs a, answering each message box with its default button and cancelling other dialogs; gives their titles.</summary>
        public static List<string> Answering(Action a)
        {
            var titles = new List<string>();
            using (var t = new Timer { Interval = 200 })
            {
                t.Tick += (s, e) =>
                {
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                    {
                        titles.Add(f.Text);
                        if (f.GetType().Name == "MessageBoxForm") f.AcceptButton.PerformClick(); else f.Close();
                    }
                };
                t.Start();
                a();
            }
            return titles;
        }

        /// <summary>Runs action while a timer answers the first form of that type name to open.</summary>
        public static void Answering(string formType, Action<Form> answer, Action action)
        {
            var t = new Timer { Interval = 100 };
            t.Tick += (s, e) =>
            {
                Form f = Application.OpenForms.Cast<Form>().FirstOrDefault(x => x.GetType().Name == formType);
                if (f != null) { t.Stop(); answer(f); }
            };
            t.Start();
            try { action(); } finally { t.Dispose(); }
        }
    }
}
