using Microsoft.VisualBasic.CompilerServices;
using System;
using System.IO;

namespace MaintCleanup
{
    [StandardModule]
    public sealed class Main
    {
        [STAThread]
        public static void Start()
        {
            try
            {
                string filePath = null;
                DirectoryInfo tempDir = null;
                try
                {
                    tempDir = new DirectoryInfo(System.Windows.Forms.Application.StartupPath + @"\tempDir\");
                    if (tempDir.Exists)
                    {
                        foreach (string file in Directory.GetFiles(System.Windows.Forms.Application.StartupPath + @"\tempDir\"))
                        {
                            filePath = file;
                            File.Delete(filePath);
                        }
                    }
                }
                catch (System.Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    ProjectData.ClearProjectError();
                }
            }
            finally
            {
                System.Windows.Forms.Application.Exit();
            }
        }
    }
}
