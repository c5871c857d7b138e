/*
 * A fixed-size dialog that tells the user the copy is unregistered and names the library's file,
 * with a single Continue button. It only informs; it changes nothing in the library. When shown
 * with ShowDialog, Continue or Enter closes it with OK.
 */
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace iTunesLibraryEditor.Forms
{
    /// <summary>
    /// Shown when a library is opened by an unregistered copy; the library works as normal after.
    /// </summary>
    public class SplashScreen : Form
    {
        public SplashScreen(iTunesLibrary library)
        {
            Text = "iTunes LibraryEditor";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterScreen;
            MaximizeBox = false;
            MinimizeBox = false;
            ClientSize = new Size(360, 110);

            var note = new Label
            {
                Text = "This copy of iTunes LibraryEditor is unregistered.\n" + Path.GetFileName(library.FilePath) + " opens as normal.",
                Location = new Point(12, 12),
                Size = new Size(336, 50)
            };
            var ok = new Button
            {
                Text = "Continue",
                DialogResult = DialogResult.OK,
                Location = new Point(273, 75)
            };
            Controls.Add(note);
            Controls.Add(ok);
            AcceptButton = ok;
        }
    }
}
