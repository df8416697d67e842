/*
 * Wraps a notification form with an ID and location, and re-raises the form's closing as this
 * item's FormClosed event, so listeners learn which item closed.
 */
using System.Drawing;
using System.Windows.Forms;

namespace BRIRODOR.NotificationUtils
{
    internal class NotifFormCollectionItem
    {
        #region [ FIELDS ]
        FrmNotif form;
        #endregion

        public delegate void FormClosedType(NotifFormCollectionItem sender);
        public event FormClosedType FormClosed;


        #region [ PROPERTIES ]
        public int ID { get; set; }
        public Point Location { get; set; }

        public FrmNotif Form
        {
            get { return form; }
            set
            {
                // Detaching from the previous form first means a form that has been replaced no
                // longer raises this item's event when it closes.
                if (form != null)
                    form.FormClosed -= new FormClosedEventHandler(form_FormClosed);

                form = value;
                form.FormClosed += new FormClosedEventHandler(form_FormClosed);
            }
        }
        #endregion

        private void form_FormClosed(object sender, FormClosedEventArgs e)
        {
            // The event is null when nothing has subscribed.
            if (FormClosed != null)
                FormClosed(this);
        }
    }
}
