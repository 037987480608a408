/*
 * Runs a CalculatorBox on a shown form under xUnit and feeds it keys as WM_CHAR messages through
 * Control.WndProc, so they take the path typed keys take. Each test gets a new form and box from
 * the constructor, collects every ValueChanged value and ErrorOccured message into lists, and
 * disposes the pop-ups and form afterwards. Tests run one at a time because the Calculator
 * property searches the process-wide Application.OpenForms.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BoxCalculator;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace BoxCalculator.Tests
{
    /// <summary>
    /// The box on a shown form. Keys go in as WM_CHAR messages through the window's own WndProc,
    /// as typed: first into the box's text box, then, once an operator opens it, into the pop-up.
    /// </summary>
    public class CalculatorBoxTests : IDisposable
    {
        /// <summary>
        /// WndProc is protected, so it is reached by reflection; invoking it hands the message to
        /// the control without the message queue.
        /// </summary>
        private static readonly MethodInfo wndProc = typeof(Control).GetMethod("WndProc", BindingFlags.NonPublic | BindingFlags.Instance);
        private readonly string separator = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
        private readonly Form form = new Form();
        private readonly CalculatorBox box = new CalculatorBox();
        private readonly TextBox textBox;
        private readonly List<double> values = new List<double>();
        private readonly List<string> errors = new List<string>();

        public CalculatorBoxTests()
        {
            form.StartPosition = FormStartPosition.Manual;
            form.Location = new Point(300, 200);
            box.Location = new Point(10, 10);
            box.Size = new Size(84, 24);
            form.Controls.Add(box);
            form.Show();
            Application.DoEvents();
            textBox = box.Controls.OfType<TextBox>().Single();
            // Subscribing after the form is shown keeps values to the changes caused by a test's
            // own keys.
            box.ValueChanged += delegate(object sender, double value) { values.Add(value); };
            box.ErrorOccured += delegate(object sender, string Message) { errors.Add(Message); };
        }

        public void Dispose()
        {
            // Pop-ups are separate top-level forms that closing only hides, so they are disposed
            // here rather than through form.
            foreach (Form calculator in Application.OpenForms.OfType<frmCalculator>().ToList())
                calculator.Dispose();
            form.Dispose();
        }

        private frmCalculator Calculator
        {
            // Single fails the test unless exactly one calculator is visible, e.g. when an
            // operator did not open it.
            get { return Application.OpenForms.OfType<frmCalculator>().Single(f => f.Visible); }
        }

        private static void Type(Control target, string keys)
        {
            // 0x0102 is WM_CHAR, with the character in wParam; DoEvents then runs what the keys
            // set off, such as showing the pop-up.
            foreach (char key in keys)
                wndProc.Invoke(target, new object[] { Message.Create(target.Handle, 0x0102, (IntPtr)key, IntPtr.Zero) });
            Application.DoEvents();
        }

        [Fact]
        public void TypedNumberReplacesTheZeroAndSkipsOtherKeys()
        {
            // The letter is skipped and the first digit replaces the starting "0".
            Type(textBox, "1a2");

            Assert.Equal("12", box.Text);
            Assert.Equal(12, box.Value);
            Assert.Equal(12, values.Last());
        }

        [Fact]
        public void OperatorOpensTheCalculatorBesideTheBoxAndTheResultComesBack()
        {
            Type(textBox, "12+");
            Point boxOnScreen = box.PointToScreen(Point.Empty);
            // The pop-up's right edge lines up with the box's and its top with the box's bottom: a
            // box at screen (x, y), 84 by 24, puts it at (x + 84 - width, y + 24).
            Assert.Equal(new Point(boxOnScreen.X + box.Width - Calculator.Width, boxOnScreen.Y + box.Height), Calculator.Location);

            Type(Calculator, "3=");

            Assert.Equal("15", box.Text);
            Assert.Equal(15, box.Value);
            Assert.Equal(15, values.Last());
        }

        [Fact]
        public void CalculatorChainsOperatorsAndTakesDecimals()
        {
            Type(textBox, "12+");
            // The second operator first completes 12 + 3, so 15 is shown before the
            // multiplication.
            Type(Calculator, "3*");
            Assert.Equal("15", box.Text);

            // 15 * 1.5 gives 22.5.
            Type(Calculator, "1" + separator + "5=");

            Assert.Equal(22.5, box.Value);
        }

        [Fact]
        public void DivisionByZeroShowsErrorAndTheNextKeyResetsTheBox()
        {
            Type(textBox, "8/");
            // With "/" pending and 0 entered, "=" raises "Error" instead of dividing.
            Type(Calculator, "0=");

            Assert.Equal("Error", box.Text);
            Assert.Equal(0, box.Value);
            Assert.Equal(new[] { "Error" }, errors);

            Type(textBox, "5");

            Assert.Equal("5", box.Text);
        }

        [Fact]
        public void CalculatorTakesTheKeysEveryTimeADialogWithTheBoxOpens()
        {
            // Mono's ShowDialog disables every other form that has a window, hidden ones too.
            Form dialog = new Form();
            CalculatorBox dialogBox = new CalculatorBox();
            dialog.Controls.Add(dialogBox);
            List<bool> focused = new List<bool>();
            Timer timer = new Timer();
            timer.Interval = 100;
            // ShowDialog blocks the test, so the keys are sent from a timer tick inside the
            // dialog's modal loop.
            timer.Tick += delegate
            {
                timer.Stop();
                dialogBox.Text = "12";
                Type(dialogBox.Controls.OfType<TextBox>().Single(), "+");
                focused.Add(Calculator.ContainsFocus);
                Type(Calculator, "3=");
                dialog.Close();
            };
            // Two openings, since from the second one on Mono would bring the calculator up
            // disabled and behind the dialog.
            for (int i = 0; i < 2; i++)
            {
                timer.Start();
                dialog.ShowDialog();
                Assert.Equal("15", dialogBox.Text);
            }
            timer.Dispose();
            dialog.Dispose();

            Assert.Equal(new[] { true, true }, focused);
        }
    }
}
