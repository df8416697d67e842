using System.Windows.Forms;

namespace BRIRODOR.Print
{
    /// <summary>
    /// Class for selecting the start position
    /// on a four-label print sheet
    /// </summary>
    public class PrintPosition
    {
        /// <summary>
        /// Labels 
        /// </summary>
        private Label[] labels;

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="lbl1">Label 1</param>
        /// <param name="lbl2">Label 2</param>
        /// <param name="lbl3">Label 3</param>
        /// <param name="lbl4">Label 4</param>
        public PrintPosition(Label lbl1, Label lbl2, Label lbl3, Label lbl4)
        {
            // The array order fixes which label is slot 1 to 4, and the constructor starts at slot
            // 1 so every label shows "1." to "4.".
            this.labels = new Label[] { lbl1, lbl2, lbl3, lbl4 };
            this.SetPos(lbl1);
        }

        /// <summary>
        /// Set the selected print position
        /// </summary>
        /// <param name="lbl">Label</param>
        public void SetPos(Label lbl)
        {
            // The position is the last character of the label name, so each label name must end in
            // a digit 1 to 4; any other ending throws here.
            this.Position = int.Parse(lbl.Name.Substring(lbl.Name.Length - 1));

            // For example, position 3 gives "#", "#", "1.", "2.": slots before the start are
            // marked used and the rest are numbered from 1.
            int c = 1;
            for (int i = 1; i <= 4; i++)
            {
                if (i < this.Position)
                {
                    this.labels[i - 1].Text = "#";
                }
                else
                {
                    this.labels[i - 1].Text = string.Format("{0}.", c);
                    c += 1;
                }
            }
        }


        /// <summary>
        /// Selected position
        /// </summary>
        public int Position { get; set; }
    }


}
