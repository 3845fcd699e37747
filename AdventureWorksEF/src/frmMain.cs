/*
 * Builds the sample's window in code with a single button; a click runs
 * SampleQueries.RunSampleQueries on the UI thread and then reports completion.
 */
using System;
using System.Windows.Forms;

namespace AdventureWorksEF
{
    /// <summary>
    /// The sample's window: one button that runs the sample queries.
    /// </summary>
    public class frmMain : Form
    {
        private Button btnRunSampleQueries;

        public frmMain()
        {
            btnRunSampleQueries = new Button();
            // Margins check out at 12 pixels: 12 + 225 = 237, leaving 12 of the 249 width; 12 + 70
            // = 82, leaving 12 of 94.
            btnRunSampleQueries.Location = new System.Drawing.Point(12, 12);
            btnRunSampleQueries.Size = new System.Drawing.Size(225, 70);
            btnRunSampleQueries.Text = "Run sample queries";
            btnRunSampleQueries.Click += new EventHandler(btnRunSampleQueries_Click);
            ClientSize = new System.Drawing.Size(249, 94);
            Controls.Add(btnRunSampleQueries);
            Text = "AdventureWorks Entity Framework Sample";
        }

        private void btnRunSampleQueries_Click(object sender, EventArgs e)
        {
            // This call blocks the window until it returns. If it throws, "Done!" is not shown.
            SampleQueries.RunSampleQueries();
            MessageBox.Show("Done!");
        }
    }
}
