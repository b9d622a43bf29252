using System;
using System.Windows.Forms;

namespace TaskSchedulerManager
{
    internal static class subMain
    {
        public static string SchedulerTaskName;
        public static string ExecuteFileName;
        private static Form objFrmMain;
        [STAThread]
        public static void Main(string[] comArg)
        {
            Application.EnableVisualStyles();
            if (comArg.Length > 0)
            {
                try
                {
                    if (comArg.Length == 2)
                    {
                        objFrmMain = new frmMain(comArg[0], comArg[1]);
                        // Zero opacity keeps the two-argument window invisible while it still
                        // loads and runs.
                        objFrmMain.Opacity = 0;
                    }
                }
                catch (Exception)
                {
                }
            }
            else
                objFrmMain = new frmMain();
            // Covers one, three or more arguments, and a two-argument constructor that throws:
            // each falls back to the visible window.
            if (objFrmMain == null)
                objFrmMain = new frmMain();
            objFrmMain.Show();
            // Run has no main form, so closing the window never ends the loop; the process stays
            // alive until something calls Application.Exit or ExitThread.
            Application.Run();
        }
    }
}
