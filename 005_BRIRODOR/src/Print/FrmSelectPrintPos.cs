/*
 * Dialog for picking one of four print positions on a 2x2 or 4x1 layout. Hovering a cell records
 * it through PrintPosition, which the PrintPosition property exposes, and clicking any cell closes
 * the dialog with OK.
 */
using System;
using System.Windows.Forms;

namespace BRIRODOR.Print {
    public partial class FrmSelectPrintPos : Form {
        private PrintPosition printPosition;

        public FrmSelectPrintPos(LayoutType lType) {
            InitializeComponent();
            switch(lType) {
                case LayoutType.L2x2:
                    pnl2x2.Show();
                    printPosition = new PrintPosition(lbl2x2_1, lbl2x2_2, lbl2x2_3, lbl2x2_4);
                    break;
                case LayoutType.L4x1:
                    pnl4x1.Show();
                    printPosition = new PrintPosition(lbl4x1_1, lbl4x1_2, lbl4x1_3, lbl4x1_4);
                    break;
                default:
                    // Only these two layouts have panels; any other value fails at construction.
                    throw new NotImplementedException(String.Format("Layout type {0} not implemented!", lType));
            }
        }

        private void lbls_Click(object sender, EventArgs e) {
            if(chbDoNotShowAgain.Checked) {
                // With the box ticked, the click stores "0" for SelectPrintPos under
                // PrinterSettings.
                mdlXml.SetXmlAttr("PrinterSettings", "SelectPrintPos", "0", "");
            }

            DialogResult = System.Windows.Forms.DialogResult.OK;
            Close();
        }

        public int PrintPosition {
            get { return printPosition.Position; }
        }

        public bool DoNotShowAgain {
            get { return chbDoNotShowAgain.Checked; }
        }

        private void lbls_MouseEnter(object sender, EventArgs e) {
            printPosition.SetPos((Label)sender);
        }
    }
}
