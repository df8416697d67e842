using System;
using System.Windows.Forms;
using BRIRODOR.Utility;
using System.Drawing;
using System.Data;
using BRIRODOR.ScanAndPrint;
namespace BRIRODOR.ScanAndPrint
{
    /// <summary>
    /// TextBox class designed to verify value entered
    /// </summary>
    public class ErrTextBox : TextBox
    {
        /// <summary>
        /// Default error colour. It can be changed through BackColor_Error at design time or at run
        /// time.
        /// </summary>
        Color backColor_Error = Color.Red;
        /// <summary>
        /// Filled in by the constructor from the control's BackColor at that moment. A valid result
        /// restores this colour.
        /// </summary>
        Color backColor_Normal;
        /// <summary>
        /// If true, user cannot enter blank values
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        [System.ComponentModel.DefaultValue(false)]
        public bool EmptyNotAllowed { get; set; }
        /// <summary>
        /// Only allow numeric values
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        [System.ComponentModel.DefaultValue(false)]
        public bool OnlyNumeric { get; set; }
        /// <summary>
        /// Textbox validate email value
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        [System.ComponentModel.DefaultValue(false)]
        public bool IsEmail { get; set; }
        /// <summary>
        /// Change validation back color
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        public Color BackColor_Error
        {
            get
            {
                return backColor_Error;
            }
            set
            {
                backColor_Error = value;
            }
        }
        /// <summary>
        /// Change control's normal backcolor
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        public Color BackColor_Normal
        {
            get
            {
                return backColor_Normal;
            }
            set
            {
                backColor_Normal = value;
            }
        }
        /// <summary>
        /// Error message set by the last validation
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        [System.ComponentModel.DefaultValue("")]
        public String InternalErrorMessage { get; set; }
        /// <summary>
        /// Error message to display after validation
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        [System.ComponentModel.DefaultValue("")]
        public String DisplayErrorMessage { get; private set; }
        /// <summary>
        /// FieldID of error textbox
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        public string FieldID { get; set; }
        /// <summary>
        /// If error provider object is set, IsValid will return error message in error provider
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        public ErrorProvider ErrorProvider { get; set; }

        /// <summary>
        /// Event handler delegate
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        public delegate void ErrorEventHandler(ErrTextBox sender, ref AfterValidationEventArgs e);

        /// <summary>
        /// Handlers receive the args by ref. Whatever they leave in IsValid, Value and ErrMsg is
        /// written back to the control once they return.
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        public event ErrorEventHandler AfterValidation;
        /// <summary>
        /// Runs at the end of every Validate call, whether or not a handler is attached. With no
        /// handler, the control keeps its own result, and DisplayErrorMessage becomes
        /// InternalErrorMessage.
        /// </summary>
        private void onAfterValidation()
        {
            // The args start as a snapshot of the built-in check. A handler can then override it,
            // for example by accepting a value the built-in rules rejected.
            var e = new AfterValidationEventArgs(this.FieldID)
            {
                Value = this.Text,
                IsValid = this.IsValid,
                ErrMsg = this.InternalErrorMessage
            };

            if (AfterValidation != null)
            {
                AfterValidation.Invoke(this, ref e);
            }
            // The write-back order matters. DisplayErrorMessage is assigned before IsValid, so the
            // ErrorProvider call inside the IsValid setter gets this validation's text.
            this.DisplayErrorMessage = e.ErrMsg;
            this.IsValid = e.IsValid;
            // Assigning Text here happens on every validation, even when no handler changed it.
            this.Text = e.Value;
        }

        /// <summary>
        /// Value entered is valid or not
        /// </summary>
        [System.ComponentModel.Category("Validation")]
        public bool IsValid
        {
            get { return isValid; }
            // Setting false applies the error colour. It also pushes DisplayErrorMessage to
            // ErrorProvider if one is set. Setting true only restores the normal colour and leaves
            // any ErrorProvider message in place.
            set
            {
                if (value == true)
                {
                    this.BackColor = backColor_Normal;
                }
                else
                {
                    this.BackColor = this.backColor_Error;
                    if (ErrorProvider != null)
                    {
                        ErrorProvider.SetError(this, this.DisplayErrorMessage);
                    }
                }
                isValid = value;
            }
        }
        /// <summary>
        /// The message is stored before IsValid is set, so the ErrorProvider receives this message
        /// and not an older one.
        /// </summary>
        public void SetError(string errorMsg)
        {
            this.DisplayErrorMessage = errorMsg;
            this.IsValid = false;
        }

        /// <summary>
        /// A new control counts as valid until it is validated or SetError is called.
        /// </summary>
        private bool isValid = true;

        /// <summary>
        /// validate value of textbox
        /// </summary>
        public void Validate()
        {
            // Cleared first, so a successful check leaves an empty message.
            InternalErrorMessage = "";
            // Only one rule is applied per call, checked in this order: required, then numeric,
            // then e-mail. Blank text with EmptyNotAllowed off still goes on to the numeric or
            // e-mail rule.
            if (EmptyNotAllowed == true && this.Text.Trim().Length == 0)
            {
                InternalErrorMessage = mdlMain.GetMsg("MustFill");
                IsValid = false;
            }
            else if (OnlyNumeric == true)
            {
                decimal tempDecimal;

                if (Common.IsNumeric(this.Text, out tempDecimal))
                {
                    // On success, the text is rewritten in the decimal's own string form, which
                    // can differ from what the user typed.
                    this.Text = tempDecimal.ToString();
                    IsValid = true;
                }
                else
                {
                    InternalErrorMessage = mdlMain.GetMsg("OnlyNumber");
                    IsValid = false;
                }
            }
            else if (IsEmail == true)
            {
                if (Common.IsValidEmail(this.Text)==true)
                {
                    IsValid = true;
                }
                else
                {
                    InternalErrorMessage = mdlMain.GetMsg("WrongEmailAddress");
                    IsValid = false;
                }
            }
            else
            {
                // With no rule enabled, any text, including blank, is valid.
                IsValid = true;
            }
            // Called after every branch, so the AfterValidation handler has the final say.
            onAfterValidation();
        }

        /// <summary>
        /// Object can be set as value and will be converted into string
        /// </summary>
        [System.ComponentModel.Category("Appearance")]
        [System.ComponentModel.Description("Object can be set as value and will be converted into string")]
        public object Value
        {
            get
            {
                return this.Text;
            }
            set
            {
                // Both null and DBNull give an empty box, so database nulls can be bound directly.
                if (value == DBNull.Value || value == null)
                {
                    this.Text = "";
                }
                else
                {
                    this.Text = value.ToString();
                }
            }
        }

        /// <summary>
        /// This class is passed to the AfterValidation event of ErrTextBox
        /// </summary>
        public class AfterValidationEventArgs
        {
            public AfterValidationEventArgs(string fieldID)
            {
                FieldID = fieldID;
            }
            /// <summary>
            /// ID of Error field initiating the event
            /// </summary>
            public string FieldID { get; private set; }
            /// <summary>
            /// Get or set the value of textbox. Empty string will be returned if value is Empty or null
            /// </summary>
            public string Value { get; set; }
            /// <summary>
            /// Object can be set as value and will be converted into string
            /// </summary>
            public object ObjectValue
            {
                get
                {
                    return this.Value;
                }
                set
                {
                    // Values that Common.IsNullOrEmpty rejects become an empty string rather than
                    // being converted with ToString.
                    if (Common.IsNullOrEmpty(value))
                    {
                        this.Value = "";
                    }
                    else
                    {
                        this.Value = value.ToString();
                    }
                }
            }
            public bool IsValid { get; set; }
            public string ErrMsg { get; set; }
            /// <summary>
            /// Extra data row (if any) passed from ErrDatagrid.
            /// </summary>
            public DataRow DataRecord { get; set; }
        }

        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // The container is created in InitializeComponent and released only on an explicit
            // dispose, not on finalization.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }


        public ErrTextBox()
        {
            InitializeComponent();
            // Must follow InitializeComponent. It captures the colour the control starts with as
            // the normal colour.
            this.backColor_Normal = this.BackColor;
        }
    }


}
