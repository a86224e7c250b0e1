// Stand-in for WMI through System.Management, for Windows' printing as NetworkDiscoveryPrinter's
// Add Printer uses it: the namespace and only the members it calls. The objects (Win32_Printer,
// Win32_TCPIPPrinterPort) live in a plain store: the folder named by WMI_STORE (default "wmi" in
// the current folder), one folder per class, one file per object named after its Name, holding
// one "Property=value" line per property. The rundll32 stand-in beside this file adds printers.
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace System.Management
{
    public class ManagementPath
    {
        public static ManagementPath DefaultPath { get; } = new ManagementPath();

        internal static string Store => Environment.GetEnvironmentVariable("WMI_STORE") ?? "wmi";
    }

    public class ManagementScope
    {
        public ManagementScope(ManagementPath path) { }

        public void Connect() => Directory.CreateDirectory(ManagementPath.Store);
    }

    public class SelectQuery
    {
        public string QueryString { get; set; }
    }

    public enum PutType { UpdateOrCreate = 3 }

    public class PutOptions
    {
        public PutType Type { get; set; } = PutType.UpdateOrCreate;
    }

    public class ManagementClass
    {
        private readonly string name;

        public ManagementClass(string path) { name = path; }

        public ManagementObject CreateInstance() => new ManagementObject(name);
    }

    public class ManagementObject
    {
        private readonly string className;
        private readonly Dictionary<string, object> properties = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        internal ManagementObject(string className) { this.className = className; }

        public object this[string property]
        {
            get { object value; properties.TryGetValue(property, out value); return value; }
            set { properties[property] = value; }
        }

        // The object of the same Name is replaced or made (UpdateOrCreate).
        public void Put(PutOptions options)
        {
            string folder = Path.Combine(ManagementPath.Store, className);
            Directory.CreateDirectory(folder);
            File.WriteAllLines(Path.Combine(folder, this["Name"].ToString()), properties.Select(p => p.Key + "=" + p.Value));
        }

        internal static ManagementObject Read(string className, string file)
        {
            ManagementObject o = new ManagementObject(className);
            foreach (string line in File.ReadAllLines(file).Where(l => l.Contains('=')))
                o[line.Substring(0, line.IndexOf('='))] = line.Substring(line.IndexOf('=') + 1);
            return o;
        }
    }

    public class ManagementObjectCollection : IEnumerable
    {
        private readonly List<ManagementObject> objects;

        internal ManagementObjectCollection(List<ManagementObject> objects) { this.objects = objects; }

        public IEnumerator GetEnumerator() => objects.GetEnumerator();
    }

    public class ManagementObjectSearcher
    {
        private readonly SelectQuery query;

        public ManagementObjectSearcher(ManagementScope scope, SelectQuery query) { this.query = query; }

        // WQL: SELECT * FROM <class> [WHERE Name = '<name>'], a backslash escaping the next
        // character; strings compare without regard to case.
        public ManagementObjectCollection Get()
        {
            Match m = Regex.Match(query.QueryString, @"^\s*SELECT \* FROM (\w+)(?: WHERE Name = '((?:[^'\\]|\\.)*)')?\s*$", RegexOptions.IgnoreCase);
            if (!m.Success)
                throw new ArgumentException("Invalid query: " + query.QueryString);
            string folder = Path.Combine(ManagementPath.Store, m.Groups[1].Value);
            string name = Regex.Replace(m.Groups[2].Value, @"\\(.)", "$1");
            return new ManagementObjectCollection((Directory.Exists(folder) ? Directory.GetFiles(folder) : new string[0])
                .Select(f => ManagementObject.Read(m.Groups[1].Value, f))
                .Where(o => !m.Groups[2].Success || string.Equals(o["Name"] as string, name, StringComparison.OrdinalIgnoreCase)).ToList());
        }
    }
}
