/*
 * Keeps a process-wide list of notification popups and places each new one in the first free slot
 * of a grid anchored at the bottom-right of the primary screen's working area. Show builds the
 * form, picks its slot and screen position under a lock on the list, then runs it on a new thread
 * with its own message loop. When a form closes, its entry is removed by ID, freeing the slot for
 * the next popup.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Threading;

namespace BRIRODOR.NotificationUtils
{
    public class Notification
    {
        #region SingleTon
        private static Notification instance = null;
        private static object locker = new object();

        /// <summary>
        /// Lazy singleton with double-checked locking; the outer check avoids taking the lock once
        /// the instance exists.
        /// </summary>
        public static Notification This
        {
            get
            {
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new Notification();
                        }
                    }
                }
                return instance;
            }
        }
        #endregion

        List<NotifFormCollectionItem> notifFormCollection = new List<NotifFormCollectionItem>();
        private List<Thread> notifications = new List<Thread>();

        private Notification()
        { }

        public void Show(string title, string text)
        {
            Show(title, text, null, null, 0);
        }
        public void Show(string title, string text, int autoHide)
        {
            Show(title, text, null, null, autoHide);
        }
        public void Show(string title, string text, Action<object> onClick, object userToken)
        {
            Show(title, text, onClick, userToken, 0);
        }
        public void Show(string title, string text, Action<object> onClick, object userToken, int autoHide)
        {
            int Id = 0;
            NotifFormCollectionItem newItem;
            lock (notifFormCollection)
            {
                if (notifFormCollection.Count > 0)
                {
                    // IDs are one above the largest live ID, starting at 0, so they are unique
                    // among open popups, which removal by ID depends on.
                    Id = notifFormCollection.Max(p => p.ID) + 1;
                }
                newItem = new NotifFormCollectionItem()
                {
                    Form = new FrmNotif(title, text, onClick, userToken, autoHide),
                    ID = Id
                };
                // The slot is chosen before the new item is added, so the search sees only the
                // other popups.
                newItem.Location = getFirstFreeColRow(newItem);
                newItem.FormClosed += newItem_FormClosed;
                newItem.Form.DestPosition = calculateDestPos(newItem);

                notifFormCollection.Add(newItem);
            }

            // Each popup gets its own thread and message loop, so Show returns without waiting for
            // the popup to close.
            Thread newThread = new Thread(openForm);
            notifications.Add(newThread);
            newThread.Start(newItem.Form);
        }

        public int Count
        {
            get
            {
                return notifFormCollection.Count;
            }
        }

        private void openForm(object state)
        {
            if (state.GetType() != typeof(FrmNotif))
            {
                return;
            }

            Application.Run((FrmNotif)state);
        }
        
        private void newItem_FormClosed(NotifFormCollectionItem sender)
        {
            lock (notifFormCollection)
            {
                notifFormCollection.RemoveAll(p => p.ID == sender.ID);
            }
        }

        private Point calculateDestPos(NotifFormCollectionItem item)
        {
            Rectangle workingArea = Screen.PrimaryScreen.WorkingArea;
            // Slot (0,0) is the bottom-right corner; columns go left and rows go up. With a
            // 1920×1040 area and a 306×154 form, slot (0,0) lands at (1614, 886) and slot (0,1) at
            // (1614, 732).
            Point result = new Point() { 
                X = workingArea.Width - (item.Location.X + 1) * item.Form.Width,
                Y = workingArea.Height - (item.Location.Y + 1) * item.Form.Height
            };

            return result;
        }
        
        private Point getFirstFreeColRow(NotifFormCollectionItem item)
        {
            Point MaxColRow = getMaxCR(item);
            // Scans column by column, filling rows upward before moving left; when every slot is
            // taken it falls back to (0,0), on top of the corner popup.
            for (int col = 0; col < MaxColRow.X; col++)
            {
                for (int row = 0; row < MaxColRow.Y; row++)
                {
                    if (!notifFormCollection.Exists(p => p.Location.X == col && p.Location.Y == row))
                    {
                        return new Point(col, row);
                    }
                }
            }
            return new Point(0, 0);
        }

        private Point getMaxCR(NotifFormCollectionItem item)
        {
            Point result = new Point();
            Rectangle workingArea = Screen.PrimaryScreen.WorkingArea;
            // Counts whole popups that fit: 1040 / 154 gives 6 rows and 1920 / 306 gives 6
            // columns.
            result.Y = (int)(Math.Floor(workingArea.Height / (double)item.Form.Height));
            result.X = (int)(Math.Floor(workingArea.Width / (double)item.Form.Width));

            return result;
        }
    }
}
