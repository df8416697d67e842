/*
 * Helpers for WinForms data binding plus a dictionary whose indexer returns the default value for
 * a missing key instead of throwing. AddDefaultBinding picks the bound property from the control's
 * exact type, and the ToSafeDictionary overloads build a SafeDictionary from a sequence.
 */
using System.Windows.Forms;
using System;
using BRIRODOR.Utility;
using System.Collections.Generic;

namespace BRIRODOR
{
    public static class Extensions
    {

        /// <summary>
        /// Binds the control's main value property to dataMember of dataSource and returns the
        /// Binding that DataBindings.Add creates.
        /// </summary>
        public static Binding AddDefaultBinding(this Control ctrl, object dataSource, string dataMember)
        {
            return ctrl.DataBindings.Add(getControlsDefaultProperyName(ctrl), dataSource, dataMember);
        }

        private static string getControlsDefaultProperyName(Control ctrl)
        {
            // Compares exact types, so subclasses are not matched: a control derived from TextBox
            // or CheckBox, other than MyRichTextBox listed here, reaches NotImplementedException.
            if (ctrl.GetType() == typeof(TextBox) || ctrl.GetType() == typeof(RichTextBox) || ctrl.GetType() == typeof(Controls.MyRichTextBox))
                return "Text";
            else if (ctrl.GetType() == typeof(NumericUpDown))
                return "Value";
            else if (ctrl.GetType() == typeof(CheckBox))
                return "Checked";
            else
                throw new NotImplementedException();
        }
    }

    public class SafeDictionary<TKey, TValue> : Dictionary<TKey, TValue>
    {
        /// <summary>
        /// Hides the base indexer with new, so this lookup applies only through a
        /// SafeDictionary-typed reference; through a Dictionary&lt;TKey,TValue&gt; reference the
        /// base indexer runs and throws on a missing key.
        /// </summary>
        public new TValue this[TKey key]
        {
            get
            {
                // A missing key yields default(TValue), such as null for strings or 0 for int, and
                // nothing is added.
                if (ContainsKey(key))
                    return base[key];
                else
                    return default(TValue);
            }

            set
            {
                base[key] = value;
            }
        }
    }

    public static class IEnumerableExt
    {
        public static SafeDictionary<TKey, TValue> ToSafeDictionary<TKey, TValue>(this IEnumerable<KeyValuePair<TKey, TValue>> collection, Func<KeyValuePair<TKey, TValue>, TKey> keySelector,
           Func<KeyValuePair<TKey, TValue>, TValue> elementSelector)
        {
            SafeDictionary<TKey, TValue> d = new SafeDictionary<TKey, TValue>();
            foreach (var item in collection)
            {
                // Uses Add, so two items that select the same key throw ArgumentException.
                d.Add(keySelector(item), elementSelector(item));
            }
            return d;
        }

        /// <summary>
        /// Same as the overload above, but for any element type S.
        /// </summary>
        public static SafeDictionary<TKey, TValue> ToSafeDictionary<S, TKey, TValue>(this IEnumerable<S> collection, Func<S, TKey> keySelector,
           Func<S, TValue> elementSelector)
        {
            SafeDictionary<TKey, TValue> d = new SafeDictionary<TKey, TValue>();
            foreach (var item in collection)
            {
                d.Add(keySelector(item), elementSelector(item));
            }
            return d;
        }
    }
}
