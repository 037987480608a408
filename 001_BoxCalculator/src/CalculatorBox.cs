using System;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Collections.Generic;

namespace BoxCalculator
{
    /// <summary>
    /// Field order and sequential layout must match the Win32 RECT that GetWindowRect fills in:
    /// left, top, right, bottom, each a 32-bit int.
    /// </summary>
    [StructLayout(LayoutKind.Sequential)]
    public struct Rect
    {
        public int left;
        public int top;
        public int right;
        public int bottom;
    }

    public class CalculatorBox : System.Windows.Forms.UserControl
    {
        private frmCalculator calculatorForm;
        private System.Windows.Forms.TextBox txtCalculator;
        private System.Windows.Forms.Button btnDownArrow;

        [DllImport("user32.dll")]
        public static extern int GetWindowRect(IntPtr hWnd, out Rect lpRect);

        [DllImport("User32.dll")]
        public static extern int GetClientRect(IntPtr hWnd, out Rect lpRect);

        public delegate void ValueChangedEvent(object sender, double value);
        /// <summary>
        /// Use this event to set calculator value when the user changes the 
        /// value of the control
        /// </summary>
        public event ValueChangedEvent ValueChanged = null;

        public delegate void ErrorEvent(object sender, string Message);
        /// <summary>
        /// Use this event to raise exception handler class
        /// </summary>
        public event ErrorEvent ErrorOccured = null;

        private System.ComponentModel.IContainer components = null;

        public CalculatorBox()
            : base()
        {
            InitializeComponent();
            // One calculator form per box, wired once here and reused on every show.
            calculatorForm = new frmCalculator();
            calculatorForm.ValueChanged += new frmCalculator.ValueChangedEvent(calculatorForm_ValueChanged);
            calculatorForm.NumberKeyPressed += new KeyPressEventHandler(calculatorForm_NumberKeyPressed);
            calculatorForm.ErrorOccured += new frmCalculator.ErrorEvent(calculatorForm_ErrorOccured);
            // Puts the caret after the initial "0".
            txtCalculator.SelectionStart = 1;

        }

        private void CalculatorBox_SizeChanged(object sender, EventArgs e)
        {

            // if the user control height changes, then change  
            // the user control height back to equal the text box height
            if (this.Height != txtCalculator.Height)
                this.Height = txtCalculator.Height;

            //if the user control width decreases to less than 
            // the forms width, then increase the user control width 
            // to equal forms width
            if (this.Width < (calculatorForm.Width - 2))
                this.Width = calculatorForm.Width - 2;

        }

        private void btnDownArrow_Click(object sender, EventArgs e)
        {
            /*
             * 
             * when the down arrow button is clicked, show the child calculator form
             * 
             * */
            ShowCalculator();
        }

        private void ShowCalculator(string Operator)
        {
            /*
             * 
             * the process is that the txtCalculator value is copied to the parent form 
             * so that it will be as the initial value of the parent form. Whatever operator
             * pressed (ie (*,/,+,-) is passed to the parent form's Show(string Operator) 
             * function to be set as the operator of the calculation.
             * 
             * */
            if (IsValidDouble(txtCalculator.Text))
            {
                // Seed the calculator with the typed number; invalid text is reset to 0 first.
                Value = double.Parse(txtCalculator.Text);
            }
            else
            {
                txtCalculator.Text = "0";
                Value = 0;
            }
            // Position before showing so the pop-up appears beside the box.
            SetAutoLocation();
            calculatorForm.Show(Operator);
        }
        private void ShowCalculator()
        {
            /*
             * 
             * shows the parent calculator form
             * 
             * the process is that the txtCalculator value is copied to the parent form 
             * so that it will be as the initial value of the parent form.
             * 
             * */
            if (IsValidDouble(txtCalculator.Text))
            {
                Value = double.Parse(txtCalculator.Text);
            }
            else
            {
                txtCalculator.Text = "0";
                Value = 0;
            }
            SetAutoLocation();
            calculatorForm.Show();

        }
        private void SetAutoLocation()
        {
            /*
             * 
             * This function is used to set the location of the parent calculator form
             * so that it becomes responsive, and fits within the screen resolution
             * 
             * */
            Rect rect;
            // GetWindowRect gives screen coordinates, which is what the pop-up form's Location
            // needs; its return value is ignored.
            GetWindowRect(this.Handle, out rect);
            Point point = new Point(rect.left, rect.top + this.Height);
            // If right-aligning would push the pop-up past the left screen edge, pin it to 0
            // instead.
            if (rect.left + this.Width - calculatorForm.Width < 0)
            {
                point.X = 0;
            }
            else
            {
                // Right-aligns the pop-up with the box. With rect.left 300, box width 102 and form
                // width 200, X = 300 - 200 + 102 = 202, so both right edges sit at 402.
                point.X = rect.left - calculatorForm.Width + this.Width;
            }
            if (System.Windows.Forms.SystemInformation.WorkingArea.Right < (point.X + calculatorForm.Width))
            {
                point.X = System.Windows.Forms.SystemInformation.WorkingArea.Right - calculatorForm.Width;
            }
            else
            {
                if (point.X < 0) point.X = 0;
            }
            // If the pop-up would run below the working area, flip it above the box so its bottom
            // meets the box's top.
            if (point.Y + calculatorForm.Height > System.Windows.Forms.SystemInformation.WorkingArea.Bottom)
            {
                point.Y = rect.top - (calculatorForm.Height);
            }
            if (point.Y < 0)
            {
                point.Y = 0;
            }

            // Shifting left from the right edge can go negative when the form is wider than the
            // working area, so clamp again.
            if (point.X < 0)
            {
                point.X = 0;
            }
            calculatorForm.Location = point;

        }
        private void txtCalculator_KeyPress(object sender, KeyPressEventArgs e)
        {
            TextBox txt = (TextBox)sender;
            string newText;
            if (e.KeyChar == '\b')
            // allow backspace char
            {
            }
            else
            {
                //if string displayed is error then clear the string
                if (txt.Text == "Error")
                {
                    txt.Text = "0";
                    e.Handled = true;
                    txt.SelectionStart = 1;
                }

                //if the string displayed is zero then clear the string
                if (txt.Text == "0")
                {
                    // Only 1 to 9 replace the lone zero; other keys fall through to normal
                    // validation.
                    string digits = "123456789";
                    if (digits.IndexOf(e.KeyChar.ToString()) >= 0)
                    {
                        txt.Text = e.KeyChar.ToString();
                        e.Handled = true;
                        txt.SelectionStart = 1;
                    }
                }
                //  string must be valid double
                newText = txt.Text;
                // Build the text as it would read after this key: drop any selection, then insert
                // the char at the caret. "12" with the caret at 1 and key '5' gives "152".
                if (txt.SelectionLength > 0)
                {
                    newText = txt.Text.Remove(txt.SelectionStart, txt.SelectionLength);
                }
                newText = newText.Insert(txt.SelectionStart, e.KeyChar.ToString());
                // A lone minus starts a negative number; "-0" parses, and it also keeps the
                // operator switch below from opening the calculator.
                if (newText == "-")
                    newText = "-0";
                // A lone separator becomes "0" plus the separator, with the caret placed after
                // both.
                if (newText == System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
                {
                    newText = "0" + System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
                    txt.Text = newText;
                    e.Handled = true;
                    txt.SelectionStart = 2;
                }
                // Suppress any key that would leave unparsable text. Operators always fail here,
                // so they are never inserted, only routed to the calculator.
                if (!IsValidDouble(newText))
                {
                    e.Handled = true;
                }
                if (newText != "-0")
                {
                    switch (e.KeyChar)
                    {
                        case '+':
                        case '-':
                        case '*':
                        case '/':
                            ShowCalculator(e.KeyChar.ToString());
                            break;
                        default:
                            break;
                    }
                }
            }
        }

        /// <summary>
        /// Parses with the current culture; empty, null, malformed or out-of-range text all return
        /// false.
        /// </summary>
        private bool IsValidDouble(string str)
        {
            try
            {
                Double.Parse(str);
                return true;
            }
            catch
            {
                return false;
            }
        }

        private void txtCalculator_TextChanged(object sender, EventArgs e)
        {
            TextBox txt = (TextBox)sender;
            string text = txt.Text;
            // The error text is left on screen; the next key press resets it to "0".
            if (text == "Error")
            {
                return;
            }

            if (text == "-")
                text = "-0";

            // Unparsable text, such as pasted input, becomes "0" with that zero selected, so the
            // next key replaces it.
            if (!IsValidDouble(text))
            {
                txt.Text = "0";
                txt.SelectionStart = 0;
                txt.SelectionLength = 1;
            }
            OnValueChanged(this, Value);
        }

        public virtual void OnValueChanged(object sender, double value)
        {
            if (ValueChanged != null)
            {
                ValueChanged(this, Value);
            }
        }
        /// <summary>
        /// Gets the double value of the Text property
        /// </summary>
        public double Value
        {
            // Unparsable text, including an error message, reads as 0.
            get
            {
                double value;

                if (IsValidDouble(txtCalculator.Text))
                {
                    value = double.Parse(txtCalculator.Text);
                }
                else
                {
                    value = 0;
                }
                return value;
            }
            // Only the calculator form is updated here; the text box changes when the form raises
            // its ValueChanged.
            set
            {
                calculatorForm.Value = value;
            }
        }

        private void calculatorForm_ValueChanged(object sender, double value)
        {
            // Skips the write when the text already matches, so setting Text does not raise
            // TextChanged for nothing; the caret then goes to the end.
            if (txtCalculator.Text != value.ToString())
            {
                txtCalculator.Text = value.ToString();
                txtCalculator.SelectionLength = 0;
                txtCalculator.SelectionStart = txtCalculator.Text.Length;
                if (ValueChanged != null) ValueChanged(this, Value);
            }
        }

        private void calculatorForm_NumberKeyPressed(object sender, KeyPressEventArgs e)
        {
            // Ignore a second decimal separator.
            if (e.KeyChar == Convert.ToChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) && txtCalculator.Text.IndexOf(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) >= 0)
            {
                return;
            }
            if (txtCalculator.Text == "0" && e.KeyChar != Convert.ToChar(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator))
                txtCalculator.Text = e.KeyChar.ToString();
            else
            {
                // Backspace drops the last char; on one-char text this leaves an empty string,
                // which fails parsing and resets to "0" below.
                if (e.KeyChar == '\b')
                    txtCalculator.Text = txtCalculator.Text.Substring(0, txtCalculator.Text.Length - 1);
                else
                    txtCalculator.Text = txtCalculator.Text + e.KeyChar.ToString();
            }
            // Push the typed number back so the box and the calculator hold the same value.
            if (IsValidDouble(txtCalculator.Text))
            {
                Value = double.Parse(txtCalculator.Text);
            }
            else
            {
                txtCalculator.Text = "0";
                Value = 0;
            }
        }

        /// <summary>
        /// The message replaces the number in the box, so Value reads 0 while it shows unless the
        /// message parses.
        /// </summary>
        private void calculatorForm_ErrorOccured(object sender, string Message)
        {
            txtCalculator.Text = Message;
            if (ErrorOccured != null) ErrorOccured(this, Message);
        }
        /// <summary>
        /// Used to get or set the caption of the textbox control
        /// </summary>
        public override string Text
        {
            get
            {
                return txtCalculator.Text;
            }
            set
            {
                txtCalculator.Text = value;
            }
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            // The pop-up calculator belongs to this box alone.
            if (disposing)
            {
                calculatorForm.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources =  new System.ComponentModel.ComponentResourceManager(typeof(CalculatorBox));
            this.txtCalculator = new System.Windows.Forms.TextBox();
            this.btnDownArrow = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // txtCalculator
            // 
            this.txtCalculator.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left)
                | AnchorStyles.Right)));
            this.txtCalculator.BorderStyle = BorderStyle.FixedSingle;
            this.txtCalculator.Location = new Point(0, 0);
            this.txtCalculator.Name = "txtCalculator";
            this.txtCalculator.Size = new Size(80, 20);
            this.txtCalculator.TabIndex = 0;
            this.txtCalculator.Text = "0";
            this.txtCalculator.TextChanged += new EventHandler(txtCalculator_TextChanged);
            this.txtCalculator.KeyPress += new KeyPressEventHandler(txtCalculator_KeyPress);
            // 
            // btnDownArrow
            // 
            this.btnDownArrow.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
            this.btnDownArrow.FlatStyle = FlatStyle.Flat;
            this.btnDownArrow.Image = ((Image)(resources.GetObject("btnDownArrow.Image")));
            this.btnDownArrow.Location = new Point(81, 0);
            this.btnDownArrow.Name = "btnDownArrow";
            this.btnDownArrow.Size = new Size(21, 20);
            this.btnDownArrow.TabIndex = 1;
            this.btnDownArrow.UseVisualStyleBackColor = true;
            this.btnDownArrow.Click += new EventHandler(btnDownArrow_Click);
            // 
            // CalculatorBox
            // 
            this.AutoScaleDimensions = new SizeF(6F, 13F);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.btnDownArrow);
            this.Controls.Add(this.txtCalculator);
            this.Name = "CalculatorBox";
            this.Size = new Size(102, 20);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion

    }
}
