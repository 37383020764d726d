// Stand-in for templates.Forms.def of the framework the program was written on (not in this
// repository): the plain base form of the program's screens, carrying the BO and EXE names.
namespace templates.Forms
{
    using System.Windows.Forms;

    public class def : Form
    {
        /// <summary>Set by the screens from Program.global.BO_Global.</summary>
        public string BO { get; set; }

        /// <summary>Set by the screens from Program.global.Exe_Global.</summary>
        public string EXE { get; set; }
    }
}
