using System.Windows.Forms;

namespace DRALAVIA
{
    /// <summary>
    /// Asks for one line of text (Program.InputBox). ReturnValue holds the text as typed.
    /// </summary>
    public partial class frmDialogInput : Form
    {
        public frmDialogInput(string prompt, string title, string defaultValue)
        {
            InitializeComponent();
            lblPrompt.Text = prompt;
            Text = title;
            txtInput.Text = defaultValue;
        }

        public string ReturnValue
        {
            get { return txtInput.Text; }
        }
    }
}
