// Placeholder until the calculator is written.
using System.Windows.Forms;
namespace BoxCalculator
{
    public class frmCalculator : Form
    {
        public delegate void ValueChangedEvent(object sender, double value);
        public delegate void ErrorEvent(object sender, string Message);
        public event ValueChangedEvent ValueChanged;
        public event KeyPressEventHandler NumberKeyPressed;
        public event ErrorEvent ErrorOccured;
        public double Value { get; set; }
        public void Show(string Operator) { Show(); }
    }
}
