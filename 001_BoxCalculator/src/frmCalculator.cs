using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace BoxCalculator
{
    /// <summary>
    /// The pop-up calculator of CalculatorBox. The box creates one and reuses it on every show,
    /// so closing it only hides it. Number keys (digits, the decimal separator, Backspace) go out
    /// through NumberKeyPressed: the box edits its own text and sets Value back. Operators and "="
    /// compute here and report the result through ValueChanged; division by zero reports "Error".
    /// </summary>
    public class frmCalculator : System.Windows.Forms.Form
    {
        public delegate void ValueChangedEvent(object sender, double value);
        /// <summary>
        /// Raised when an operator or "=" gives a new value, and when Value is set to a new value
        /// </summary>
        public event ValueChangedEvent ValueChanged = null;

        /// <summary>
        /// Raised for a digit, the decimal separator or Backspace typed or clicked here
        /// </summary>
        public event KeyPressEventHandler NumberKeyPressed = null;

        public delegate void ErrorEvent(object sender, string Message);
        /// <summary>
        /// Raised with "Error" on a division by zero
        /// </summary>
        public event ErrorEvent ErrorOccured = null;

        private double value;
        // The left operand and the operator waiting for the right one ("" when none).
        private double operand;
        private string pendingOperator = "";
        // Set after an operator or "=": the next number key starts a new number.
        private bool newNumber;

        public frmCalculator()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The number the calculator holds. Only a different number raises ValueChanged, so text
        /// the box is still typing, such as "1." for 1, is left as it is.
        /// </summary>
        public double Value
        {
            get
            {
                return value;
            }
            set
            {
                if (this.value == value) return;
                this.value = value;
                if (ValueChanged != null) ValueChanged(this, value);
            }
        }

        /// <summary>
        /// Shows the calculator with its Value as the left operand of Operator (+, -, * or /).
        /// </summary>
        public void Show(string Operator)
        {
            operand = value;
            pendingOperator = Operator;
            newNumber = true;
            Show();
            // Show alone leaves the keys with the box when the calculator is already open.
            Focus();
        }

        protected override void SetVisibleCore(bool value)
        {
            // Mono's ShowDialog disables every other open form, hidden ones too, and gives each
            // dialog a new window on top: from a dialog's second opening on, the calculator would
            // come up disabled and behind it.
            if (value) Enabled = true;
            base.SetVisibleCore(value);
            if (value) BringToFront();
        }

        protected override void OnEnabledChanged(EventArgs e)
        {
            // A dialog that opens disables the calculator: it closes, as a drop-down does.
            if (!Enabled) Hide();
            base.OnEnabledChanged(e);
        }

        private void Key(char key)
        {
            if ("0123456789\b".IndexOf(key) >= 0 || key.ToString() == CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            {
                // The first number key after an operator clears the box to "0", which the box
                // then replaces with the key.
                if (newNumber)
                {
                    newNumber = false;
                    value = 0;
                    if (ValueChanged != null) ValueChanged(this, 0);
                }
                if (NumberKeyPressed != null) NumberKeyPressed(this, new KeyPressEventArgs(key));
            }
            else if ("+-*/=".IndexOf(key) >= 0)
            {
                Calculate(key.ToString());
            }
        }

        private void Calculate(string Operator)
        {
            // A second operator in a row only replaces the pending one.
            if (pendingOperator != "" && !newNumber)
            {
                if (pendingOperator == "/" && value == 0)
                {
                    pendingOperator = "";
                    newNumber = true;
                    if (ErrorOccured != null) ErrorOccured(this, "Error");
                    return;
                }
                switch (pendingOperator)
                {
                    case "+": Value = operand + value; break;
                    case "-": Value = operand - value; break;
                    case "*": Value = operand * value; break;
                    case "/": Value = operand / value; break;
                }
            }
            operand = value;
            pendingOperator = Operator == "=" ? "" : Operator;
            newNumber = true;
        }

        private void button_Click(object sender, EventArgs e)
        {
            Key((char)((Button)sender).Tag);
        }

        private void frmCalculator_KeyPress(object sender, KeyPressEventArgs e)
        {
            Key(e.KeyChar);
        }

        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            // Enter works as "=" whichever button has the focus; Escape hides the calculator.
            if (keyData == Keys.Enter)
            {
                Key('=');
                return true;
            }
            if (keyData == Keys.Escape)
            {
                Hide();
                return true;
            }
            return base.ProcessCmdKey(ref msg, keyData);
        }

        private void frmCalculator_FormClosing(object sender, FormClosingEventArgs e)
        {
            // The box reuses this form, so the close box only hides it.
            if (e.CloseReason == CloseReason.UserClosing)
            {
                e.Cancel = true;
                Hide();
            }
        }

        private void InitializeComponent()
        {
            this.SuspendLayout();
            // The pad, four keys a row, then a wide "=" along the bottom.
            string keys = "789/456*123-0" + CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator + "\b+=";
            for (int i = 0; i < keys.Length; i++)
            {
                Button button = new Button();
                button.Tag = keys[i];
                button.Text = keys[i] == '\b' ? "←" : keys[i].ToString();
                if (i < 16)
                    button.Bounds = new Rectangle(2 + i % 4 * 49, 2 + i / 4 * 29, 48, 28);
                else
                    button.Bounds = new Rectangle(2, 118, 195, 28);
                button.TabStop = false;
                button.Click += new EventHandler(button_Click);
                this.Controls.Add(button);
            }
            // 
            // frmCalculator
            // 
            this.ClientSize = new Size(199, 148);
            this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
            this.KeyPreview = true;
            this.Name = "frmCalculator";
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.Manual;
            this.Text = "Հաշվիչ";
            this.KeyPress += new KeyPressEventHandler(frmCalculator_KeyPress);
            this.FormClosing += new FormClosingEventHandler(frmCalculator_FormClosing);
            this.ResumeLayout(false);
        }
    }
}
