/*
 * Shows a borderless popup that slides up into place and fades out when closed. The owner sets
 * DestPosition before showing it; OnShown then starts a 10 ms threading timer whose ticks run on
 * the form's thread and grow the form upward. Any close, whether from the close button, the
 * auto-hide timer or a click on the text, is first cancelled in FormClosing and turned into an
 * opacity fade, and effectDone lets the fade's own final Close through.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;
using Timer = System.Threading.Timer;

namespace BRIRODOR.NotificationUtils
{
    public partial class FrmNotif : Form
    {
        /// <summary>
        /// Final top-left corner in screen pixels; it must be set before the form is shown because
        /// OnShown and every slide step read it.
        /// </summary>
        public Point DestPosition { get; set; }

        private Action<object> onClick = null;
        private object userToken = null;

        private Timer tmrShow = null;
        private Timer tmrHide = null;
        private Timer tmrAutoHide = null;
        private int origHeight = 0;
        /// <summary>
        /// Slide progress in percent, raised by 2 per tick, so the slide takes 50 ticks.
        /// </summary>
        private double showProgress = 0;
        private bool effectDone = false;

        public FrmNotif(string title, string text)
            : this(title, text, null, null, 0)
        { }
        public FrmNotif(string title, string text, int autoHide)
            : this(title, text, null, null, autoHide)
        { }
        public FrmNotif(string title, string text, Action<object> onClick, object userToken)
            : this(title, text, onClick, userToken, 0)
        { }
        public FrmNotif(string title, string text, Action<object> onClick, object userToken, int autoHide)
        {
            InitializeComponent();
            lblTitle.Text = " " + title;
            lblText.Text = text;

            this.onClick = onClick;
            this.userToken = userToken;

            if (autoHide > 0) {
                // One-shot timer: autoHide seconds become the due time in milliseconds, and the
                // Infinite period stops it repeating.
                tmrAutoHide = new Timer(tmrAutoHide_CallBack, null, autoHide * 1000, Timeout.Infinite);
            }
        }

        protected override void OnShown(EventArgs e)
        {
            // The form starts collapsed just below its destination, so its bottom edge stays fixed
            // while it grows upward; TopMost keeps it above other windows during the slide.
            origHeight = this.Height;

            Left = DestPosition.X;
            Top = DestPosition.Y + origHeight;
            Height = 0;
            TopMost = true;

            base.OnShown(e);
            tmrShow = new Timer(tmrShow_CallBack, null, 10, 10);
        }

        private void tmrShow_CallBack(object state) 
        {
            try
            {
                // Timer callbacks run on a pool thread, so the step is marshalled to the form's
                // thread; exceptions, for example from Invoke once the form is gone, are
                // swallowed.
                Invoke(new tmrShow_CallBack_Safe_Del(tmrShow_CallBack_Safe));
            }
            catch
            { }
        }
        private delegate void tmrShow_CallBack_Safe_Del();
        private void tmrShow_CallBack_Safe()
        {
            showProgress += 2;

            SuspendLayout();
            // Top rises by as much as the height grows, keeping the bottom at DestPosition.Y +
            // origHeight; with origHeight 154 and progress 50, Top is DestPosition.Y + 77 and
            // Height is 77.
            Top = (int)(DestPosition.Y + origHeight * (1 - showProgress / 100.0));
            Height = origHeight - Top + DestPosition.Y;
            ResumeLayout();

            if (showProgress >= 100)
            {
                // Stops the timer and snaps to the exact final bounds, since the rounded steps can
                // leave it a pixel off; TopMost is dropped once in place.
                tmrShow.Change(Timeout.Infinite, Timeout.Infinite);
                Top = DestPosition.Y;
                Height = origHeight;
                TopMost = false;
            }
        }

        /// <summary>
        /// Same 2% steps as the timer path, but as a blocking loop that sleeps 10 ms between steps
        /// and applies each one through setTopHeight on the form's thread.
        /// </summary>
        private void fadeIn(object status)
        {
            while (showProgress < 100)
            {
                showProgress += 2;

                setTopHeight((int)(DestPosition.Y + origHeight * (1 - showProgress / 100.0)), origHeight - this.Top + DestPosition.Y);
                Thread.Sleep(10);
            }

            setTopHeight(DestPosition.Y, origHeight);
        }

        private delegate void setTopHeight_Type(int top, int height);
        private void setTopHeight(int top, int height)
        {
            if (this.InvokeRequired)
            {
                Invoke(new setTopHeight_Type(setTopHeight), new object[] { top, height });
            }
            else
            {
                SuspendLayout();
                Top = top;
                Height = height;
                ResumeLayout();

                if (!Visible)
                {
                    Show();
                }
            }

        }

        private void FrmNotif_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The first close is cancelled and replaced by the fade; FormClosing runs again on the
            // fade's own Close, when effectDone is true.
            if (!effectDone)
            {
                e.Cancel = true;
                tmrHide = new Timer(tmrHide_CallBack, null, 10, 10);
            }
        }

        private void tmrHide_CallBack(Object state)
        {
            try
            {
                Invoke(new tmrHide_CallBack_Safe_Del(tmrHide_CallBack_Safe));
            }
            catch
            { }
        }
        private delegate void tmrHide_CallBack_Safe_Del();
        private void tmrHide_CallBack_Safe()
        {
            // Each 10 ms tick lowers opacity by 0.03, so the fade takes about 34 ticks.
            Opacity -= 0.03;
            if (Opacity == 0)
            {
                effectDone = true;
                try
                {
                    tmrHide.Change(Timeout.Infinite, Timeout.Infinite);
                    Close();
                }
                catch
                { }
            }
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void tmrAutoHide_CallBack(object state)
        {
            close_safe();
        }
        private delegate void closeType();

        private void close_safe()
        {
            if (this.InvokeRequired)
            {
                Invoke(new closeType(close_safe));
            }
            else
            {
                Close();
            }
        }

        private void lblText_MouseClick(object sender, MouseEventArgs e)
        {
            // With a callback, any mouse button runs it with the stored token; without one, a left
            // click shows the text in a message box, after stopping auto-hide so the timer can't
            // close the form while the box is open. Every click then closes the popup.
            if (onClick != null)
            {
                onClick.Invoke(userToken);
            }
            else if (e.Button == MouseButtons.Left)
            {
                if (tmrAutoHide != null)
                {
                    tmrAutoHide.Change(Timeout.Infinite, Timeout.Infinite);
                }
                MessageBox.Show(lblText.Text, lblTitle.Text);
            }
            Close();
        }
    }
}
