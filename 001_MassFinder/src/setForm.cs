using System.Windows.Forms;

namespace MassFinder
{
    /// <summary>
    /// Settings window opened by settingsToolStripMenuItem_Click. Its content is not known: a
    /// plain empty form.
    /// </summary>
    public class setForm : Form
    {
    }
}
