using System;
using System.Windows.Forms;

namespace congress
{
    public static class Program
    {
        /// <summary>
        /// The program-wide values every screen reads. InputBoxText hands the key of the record an
        /// edit form saved back to the screen that opened it.
        /// </summary>
        public class Globals
        {
            public string BO_Global = "BOCongress";
            public string Exe_Global = "congress";
            public string InputBoxText = "";
        }

        public static Globals global = new Globals();

        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmMain());
        }
    }
}
