using System;
using System.Windows.Forms;

namespace C_Sample
{
    static class Program
    {
        /// <summary>
        /// The start of the program: runs Form1 until it is closed.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new Form1());
        }
    }
}
