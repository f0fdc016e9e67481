using System;
using System.ComponentModel;
using System.Windows.Forms;
using AxDDActiveReportsViewer2;

namespace ViewerExample
{
    // A form that hosts the report viewer, opens the report document named on the command line
    // through the viewer's Pages and shows the page count once the viewer says it has loaded
    // (an event of the AxHost wrapper) and the zoom when it changes (an event of the interop type).
    // It runs where the viewer's ActiveX control is installed (Windows); here it only builds.
    public class ViewerForm : Form
    {
        private readonly AxARViewer2 viewer = new AxARViewer2();
        private readonly string reportFile;

        public ViewerForm(string reportFile)
        {
            this.reportFile = reportFile;
            Text = reportFile;
            Width = 800;
            Height = 600;
            ((ISupportInitialize)viewer).BeginInit();
            viewer.Dock = DockStyle.Fill;
            viewer.LoadCompleted += Viewer_LoadCompleted;
            Controls.Add(viewer);
            ((ISupportInitialize)viewer).EndInit();
            Load += ViewerForm_Load;
        }

        private void ViewerForm_Load(object sender, EventArgs e)
        {
            viewer.ToolbarVisible = true;
            ((DDActiveReportsViewer2.IARViewerEvents_Event)viewer.GetOcx()).ZoomChanged += Viewer_ZoomChanged;
            viewer.Pages.Load(reportFile);
            viewer.Refresh();
        }

        private void Viewer_LoadCompleted(object sender, EventArgs e)
        {
            Text = reportFile + " - " + viewer.Pages.Count() + " page(s)";
        }

        private void Viewer_ZoomChanged()
        {
            Text = reportFile + " - " + viewer.Zoom + "%";
        }

        [STAThread]
        private static void Main(string[] args)
        {
            if (args.Length != 1)
            {
                MessageBox.Show("Usage: ViewerExample <report document>");
                return;
            }
            Application.EnableVisualStyles();
            Application.Run(new ViewerForm(args[0]));
        }
    }
}
