using System;
using System.Drawing;

namespace DRALAVIA
{
	internal partial class frmHitList: System.Windows.Forms.Form
	{

		#region Constructors
		public frmHitList() : base()
		{

			//This call is required by the Windows Form Designer.
			InitializeComponent();
		}

		#endregion

		#region    Window Event Handlers

		/// <summary>
		/// Accept leaves clsCalculations.blnApproved as it was, so going ahead depends on its
		/// earlier value.
		/// </summary>
		private void cmdAccept_Click(object eventSender, System.EventArgs eventArgs)
		{
			//Clean up collection and close window
            lvHitList.Clear();
            // Both buttons empty the shared hit list, so each later showing lists only hits added
            // after this.
            clsCalculations.HitList.Clear();
			Close();
		}

		private void cmdReject_Click(object eventSender, System.EventArgs eventArgs)
		{
            // Clean up collection and close window
            lvHitList.Clear();
            clsCalculations.HitList.Clear();
			// Close() returns to this handler, so the flag below is still set before the handler
			// ends.
			Close();
            // Set flag to let the calling program know not to calculate
            clsCalculations.blnApproved = false;
		}

		private void frmHitList_Load(System.Object sender, System.EventArgs e)
		{
            // Needed for help file
            HelpProvider1.HelpNamespace = Program.strHelpFileName;
		}

        /// <summary>
        /// Items with Order 1 are drawn gray; the rest keep the list's white on black.
        /// </summary>
        private void frmHitList_Shown(System.Object sender, System.EventArgs e)
        {
            // Display list of known hits

            // Clean the listbox
            lvHitList.Clear();

            // Create a new listitem object
            System.Windows.Forms.ListViewItem newItem = new System.Windows.Forms.ListViewItem();

            // Loop through the collection
            foreach (clsCalculations.HitListItem cls in clsCalculations.HitList)
            {
                // Add a new item to the listbox
                newItem = lvHitList.Items.Add(cls.Text);

                // Display calculated hits with a different color
                if (cls.Order == 1)
                {
                    // Color to 'gray'
                    newItem.ForeColor=Color.Gray;
                }
            }

        }
		#endregion		
	}
}
