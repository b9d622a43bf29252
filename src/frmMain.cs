using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace TaskSchedulerManager
{
    internal class frmMain : Form
    {
        private TextBox txtTaskName = new TextBox { Location = new Point(110, 10), Width = 180 };
        private TextBox txtFileName = new TextBox { Location = new Point(110, 40), Width = 180 };
        public frmMain()
        {
            Text = "Task Scheduler Manager";
            ClientSize = new Size(300, 105);
            Button btnChange = new Button { Text = "Change", Location = new Point(110, 70) };
            btnChange.Click += (s, e) => MessageBox.Show(ChangeTask(txtTaskName.Text, txtFileName.Text).ToString(), Text);
            Controls.AddRange(new Control[] { new Label { Text = "Task name:", Location = new Point(5, 13) }, txtTaskName,
                new Label { Text = "File to run:", Location = new Point(5, 43) }, txtFileName, btnChange });
            FormClosed += (s, e) => Application.Exit();
        }
        public frmMain(string taskName, string fileName) : this()
        {
            subMain.SchedulerTaskName = taskName;
            subMain.ExecuteFileName = fileName;
            Load += (s, e) =>
            {
                Environment.ExitCode = (int)ChangeTask(subMain.SchedulerTaskName, subMain.ExecuteFileName);
                Close();
            };
        }
        public static TaskChangeResult ChangeTask(string taskName, string fileName)
        {
            try
            {
                using (Process objProcess = Process.Start(new ProcessStartInfo("schtasks", "/Change /TN \"" + taskName + "\" /TR \"" + fileName + "\"")
                    { UseShellExecute = false, RedirectStandardError = true }))
                {
                    string strError = objProcess.StandardError.ReadToEnd().ToLower();
                    objProcess.WaitForExit();
                    if (objProcess.ExitCode == 0)
                        return TaskChangeResult.Changed;
                    if (strError.Contains("cannot find the file specified"))
                        return TaskChangeResult.NotFound;
                    if (strError.Contains("access is denied"))
                        return TaskChangeResult.AccessDenied;
                }
            }
            catch (Exception)
            {
            }
            return TaskChangeResult.Failed;
        }
    }
}
