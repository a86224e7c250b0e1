// Stand-in for the Windows file manager (explorer.exe <folder>): shows the folder's files in a
// list, newest first.
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;

internal static class Explorer
{
    [STAThread]
    private static void Main(string[] args)
    {
        string folder = args.Length > 0 ? args[0].Replace('\\', '/') : Environment.CurrentDirectory;
        ListBox list = new ListBox { Dock = DockStyle.Fill };
        if (Directory.Exists(folder))
            list.Items.AddRange(new DirectoryInfo(folder).GetFileSystemInfos().OrderByDescending(f => f.LastWriteTime).Select(f => f.Name).ToArray());
        Form form = new Form { Text = folder, Width = 480, Height = 360 };
        form.Controls.Add(list);
        Application.Run(form);
    }
}
