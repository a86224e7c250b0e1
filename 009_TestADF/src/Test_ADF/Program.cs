/*
 * Starts a Windows Forms app, but first scans running processes and quits with a message if a
 * second process whose name contains the text is found. It then reads the start form's name from
 * an XML file and runs ADFTest1 if the name matches exactly, otherwise Demo_MPS.
 */
namespace Test_ADF
{
    using System;
    using System.Diagnostics;
    using System.Windows.Forms;
    using System.Xml;

    internal static class Program
    {
        [STAThread]
        private static void Main()
        {
            int copiesRunning = 0;
            string startFormName = "";
            foreach (Process process in Process.GetProcesses())
            {
                string name;
                try
                {
                    name = process.ProcessName;
                }
                catch (InvalidOperationException)
                {
                    // ended meanwhile: no copy
                    continue;
                }
                if (name.Contains("NETWrapperTest"))
                {
                    copiesRunning++;
                    // One match is tolerated and a second stops startup before any form is
                    // created.
                    if (copiesRunning == 2)
                    {
                        MessageBox.Show("App already running!", "NETWrapperTest");
                        return;
                    }
                }
            }
            // These settings take effect only if set before any window is created.
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            try
            {
                XmlDocument document = new XmlDocument();
                // With no resolver, external DTDs or entities are not fetched while loading.
                document.XmlResolver = null;
                document.Load("demo_data.xml");
                XmlNode node = document.SelectSingleNode("/configuration/IniForm");
                if (node != null)
                {
                    startFormName = node.InnerText.Trim();
                }
            }
            catch (Exception exception)
            {
                // A missing file or malformed XML is only logged, and startup goes on to the
                // fallback form.
                Console.WriteLine("[ADF_DemoApp][GetString] Caught: {0}", exception.Message);
            }
            // An empty, missing or unreadable setting leaves startFormName empty, which opens Demo_MPS.
            if (startFormName == "ADFTest1")
            {
                Application.Run(new ADFTest1());
            }
            else
            {
                Application.Run(new Demo_MPS());
            }
        }
    }
}
