// Stand-in for WMI's System.Management (Mono implements no WMI), written from Var's HDDinfo calls:
// New ManagementClass(className).GetInstances(), New ManagementObjectSearcher(query).Get(), For Each over
// the ManagementObjectCollection, ManagementObject's property indexer, and Dispose of each. The two WMI classes
// HDDinfo asks for are read from this machine (see Win32Classes.cs).
using System.Collections;
using System.Collections.Generic;

namespace System.Management
{
    public class ManagementObject : IDisposable
    {
        private readonly IDictionary<string, object> properties;

        public ManagementObject()
        {
            properties = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        }

        internal ManagementObject(IDictionary<string, object> properties)
        {
            this.properties = properties;
        }

        public object this[string propertyName]
        {
            get
            {
                object value;
                // A property that is not present raises ArgumentException in this stub, whereas
                // the real System.Management indexer throws ManagementException with a not-found
                // status.
                if (!properties.TryGetValue(propertyName, out value))
                    throw new ArgumentException("Not found", "propertyName");
                return value;
            }
        }

        public void Dispose()
        {
        }
    }

    public class ManagementObjectCollection : IEnumerable, IDisposable
    {
        private readonly List<ManagementObject> objects;

        internal ManagementObjectCollection(List<ManagementObject> objects)
        {
            this.objects = objects;
        }

        public IEnumerator GetEnumerator()
        {
            return objects.GetEnumerator();
        }

        public void Dispose()
        {
        }
    }

    public class ManagementClass : IDisposable
    {
        private readonly string className;

        public ManagementClass(string path)
        {
            className = path;
        }

        public ManagementObjectCollection GetInstances()
        {
            return new ManagementObjectCollection(Win32Classes.Instances(className));
        }

        public void Dispose()
        {
        }
    }

    public class ManagementObjectSearcher : IDisposable
    {
        private readonly string queryString;

        public ManagementObjectSearcher(string queryString)
        {
            this.queryString = queryString;
        }

        // Only "SELECT * FROM <class>" is read: the class after FROM.
        public ManagementObjectCollection Get()
        {
            string[] words = queryString.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            int from = Array.FindIndex(words, w => string.Equals(w, "FROM", StringComparison.OrdinalIgnoreCase));
            // Any column list or WHERE clause is ignored, so every instance of the class comes
            // back, unlike WMI, which filters by the query.
            if (from < 0 || from + 1 >= words.Length)
                throw new ArgumentException("Invalid query", "queryString");
            return new ManagementObjectCollection(Win32Classes.Instances(words[from + 1]));
        }

        public void Dispose()
        {
        }
    }
}
