// Stands in for C1.Win.C1Input (ComponentOne input controls): DropDownForm, the borderless form
// that a C1TextBox drops down (base of ddPartList/ddColorList), and C1TextBox with its Value.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    [Flags]
    public enum DropDownFormOptionsFlags { Default = 0, AutoResize = 1, Focusable = 2, NoPostOnEnter = 4 }

    public class DropDownForm : Form
    {
        public event EventHandler Open;
        public event EventHandler PostChanges;

        public DropDownForm()
        {
            FormBorderStyle = FormBorderStyle.None;
            ShowInTaskbar = false;
            StartPosition = FormStartPosition.Manual;
            KeyPreview = true;
        }

        public C1TextBox OwnerControl { get; private set; }
        public Control FocusControl { get; set; }
        public DropDownFormOptionsFlags Options { get; set; }
        public BorderStyle BorderStyle { get; set; }

        // Shows the form under its owner control (the C1TextBox), raising Open first.
        public void ShowDropDown(C1TextBox owner)
        {
            OwnerControl = owner;
            Open?.Invoke(this, EventArgs.Empty);
            Location = owner.PointToScreen(new Point(0, owner.Height));
            if ((Options & DropDownFormOptionsFlags.AutoResize) != 0 && Width < owner.Width) Width = owner.Width;
            Show(owner.FindForm());
            (FocusControl ?? this).Focus();
        }

        // Closes the drop-down; with doPost the form's PostChanges handlers write the choice back.
        public void CloseDropDown(bool doPost)
        {
            if (doPost) PostChanges?.Invoke(this, EventArgs.Empty);
            Hide();
            OwnerControl?.Focus();
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape) { CloseDropDown(false); e.Handled = true; }
            base.OnKeyDown(e);
        }
    }

    public class C1TextBox : TextBox
    {
        private object _value = "";

        public object Value
        {
            get => _value;
            set { _value = value ?? DBNull.Value; base.Text = Convert.ToString(_value); }
        }

        public override string Text
        {
            get => base.Text;
            set { base.Text = value; _value = value; }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            _value = base.Text;
            base.OnTextChanged(e);
        }
    }
}
