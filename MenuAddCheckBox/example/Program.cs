using System;
using System.Windows.Forms;
using MenuAddCheckBox;

namespace MenuAddCheckBoxExample
{
    // Example: a form whose right-click menu holds the nine regex option check boxes; the title
    // shows the option that was last checked or unchecked.
    static class Program
    {
        [STAThread]
        static void Main()
        {
            Form form = new Form { Text = "Right-click for the option menu" };
            form.ContextMenuStrip = ToolStripCheckBoxMenuItem.newMenuStrip();
            foreach (ToolStripCheckBoxMenuItem item in form.ContextMenuStrip.Items)
            {
                item.CheckChanged += (sender, e) =>
                {
                    ToolStripCheckBoxMenuItem changed = (ToolStripCheckBoxMenuItem)sender;
                    form.Text = changed.TxtName + ": " + changed.checkState;
                };
            }
            Application.Run(form);
        }
    }
}
