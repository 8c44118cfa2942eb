using System;
using System.IO;

namespace MaintCleanup
{
    public static class Main
    {
        [STAThread]
        public static void Start()
        {
            try
            {
                try
                {
                    DirectoryInfo tempDir = new DirectoryInfo(System.Windows.Forms.Application.StartupPath + @"\tempDir\");
                    if (tempDir.Exists)
                    {
                        foreach (string file in Directory.GetFiles(System.Windows.Forms.Application.StartupPath + @"\tempDir\"))
                        {
                            File.Delete(file);
                        }
                    }
                }
                catch (Exception)
                {
                }
            }
            finally
            {
                System.Windows.Forms.Application.Exit();
            }
        }
    }
}
