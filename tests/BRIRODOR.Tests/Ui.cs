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

        /// <summary>
        /// Runs a, giving each dialog to answer (when given) first, then answering each message box left open with its
        /// default button and cancelling other dialogs; gives their titles.
        /// </summary>
        public static List<string> Answering(Action a, Action<Form> answer = null)
        {
            var titles = new List<string>();
            using (var t = new Timer { Interval = 200 })
            {
                t.Tick += (s, e) =>
                {
                    foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                    {
                        titles.Add(f.Text);
                        answer?.Invoke(f);
                        if (f.DialogResult != DialogResult.None) continue;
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

        /// <summary>The control of that name on form f, at any depth.</summary>
        public static T Find<T>(Form f, string name) where T : Control => (T)f.Controls.Find(name, true)[0];
    }
}
