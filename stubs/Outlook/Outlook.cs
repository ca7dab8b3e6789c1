// Stand-in for Outlook (Microsoft.Office.Interop.Outlook), a host program: a plain mail store
// whose folders and appointments come from an XML file on this machine, named by the environment
// variable OUTLOOK_STORE (default ~/.config/Outlook/store.xml), read anew on each look:
//   <outlook>
//     <profile name="Outlook" default="true">
//       <store name="Personal Folders">
//         <folder name="Calendar" type="olAppointmentItem">
//           <appointment subject="Dentist" location="Main St" start="2026-01-05T10:00" end="2026-01-05T11:00"
//                        body="..." categories="Health" sensitivity="olPrivate" importance="olImportanceHigh"
//                        created="2025-12-01T09:00" reminder="15" recurrence="weekly" interval="1" until="2026-03-01" />
//         </folder>
//       </store>
//     </profile>
//   </outlook>
// Stores may also sit straight under the root (then there is one profile), or the root may be a
// <store>. NameSpace.Logon opens the named profile (an unknown name fails); with no name, or with
// ShowDialog, it opens the default one (default="true", else the first): no chooser window.
// Items: Sort by a property, Restrict by a filter of [Property] op 'value' terms joined by AND / OR
// (dates in the current culture), and, on a collection sorted ascending by [Start] with
// IncludeRecurrences on, one item per occurrence of a recurring appointment (recurrence daily,
// weekly, monthly or yearly, every `interval`, until a date or with no end).
// Only the members the project calls are here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem = 0, olAppointmentItem = 1, olContactItem = 2, olTaskItem = 3, olJournalItem = 4, olNoteItem = 5, olPostItem = 6, olDistributionListItem = 7 }

    public enum OlSensitivity { olNormal = 0, olPersonal = 1, olPrivate = 2, olConfidential = 3 }

    public enum OlImportance { olImportanceLow = 0, olImportanceNormal = 1, olImportanceHigh = 2 }

    public interface _Folders : IEnumerable
    {
        int Count { get; }
    }

    public interface Folders : _Folders { }

    public interface MAPIFolder
    {
        string Name { get; }
        string StoreID { get; }
        string EntryID { get; }
        OlItemType DefaultItemType { get; }
        Folders Folders { get; }
        Items Items { get; }
        /// <summary>The folder above, or the NameSpace for the top folder of a store.</summary>
        object Parent { get; }
    }

    public interface _Items : IEnumerable
    {
        int Count { get; }
        bool IncludeRecurrences { get; set; }
        void Sort(string Property, object Descending = null);
        Items Restrict(string Filter);
    }

    public interface Items : _Items { }

    public interface _AppointmentItem
    {
        string MessageClass { get; }
        string EntryID { get; }
        string Subject { get; }
        string Location { get; }
        string Body { get; }
        string Categories { get; }
        DateTime Start { get; }
        DateTime End { get; }
        DateTime CreationTime { get; }
        OlSensitivity Sensitivity { get; }
        OlImportance Importance { get; }
        bool ReminderSet { get; }
        int ReminderMinutesBeforeStart { get; }
        bool IsRecurring { get; }
    }

    public interface AppointmentItem : _AppointmentItem { }

    public interface _NameSpace
    {
        Folders Folders { get; }
        void Logon(object Profile = null, object Password = null, object ShowDialog = null, object NewSession = null);
        MAPIFolder GetFolderFromID(string EntryIDFolder, object EntryIDStore = null);
    }

    public interface NameSpace : _NameSpace { }

    public interface _Application
    {
        NameSpace GetNamespace(string Type);
    }

    public interface Application : _Application { }

    internal class FolderList : List<MAPIFolder>, Folders { }

    internal class Folder : MAPIFolder
    {
        public string Name { get; set; }
        public string StoreID { get; set; }
        public string EntryID { get; set; }
        public OlItemType DefaultItemType { get; set; }
        public Folders Folders { get; set; }
        public object Parent { get; set; }
        internal XElement Element;

        public Items Items
        {
            get
            {
                var list = new List<Appointment>();
                int i = 0;
                foreach (XElement a in Element.Elements("appointment"))
                    list.Add(Appointment.Load(a, StoreID + "|" + EntryID + "#" + i++));
                return new ItemList(list);
            }
        }
    }

    /// <summary>An appointment, or one occurrence of a recurring one (same EntryID, moved Start/End).</summary>
    internal class Appointment : AppointmentItem
    {
        static readonly DateTime NotSet = new DateTime(4501, 1, 1);

        public string MessageClass => "IPM.Appointment";
        public string EntryID { get; set; }
        public string Subject { get; set; }
        public string Location { get; set; }
        public string Body { get; set; }
        public string Categories { get; set; }
        public DateTime Start { get; set; }
        public DateTime End { get; set; }
        public DateTime CreationTime { get; set; }
        public OlSensitivity Sensitivity { get; set; }
        public OlImportance Importance { get; set; }
        public bool ReminderSet { get; set; }
        public int ReminderMinutesBeforeStart { get; set; }
        public bool IsRecurring => Recurrence != null;
        internal string Recurrence;
        internal int Interval = 1;
        internal DateTime Until = DateTime.MaxValue;

        static DateTime Date(XAttribute a, DateTime otherwise) =>
            a == null ? otherwise : DateTime.Parse((string)a, CultureInfo.InvariantCulture);

        internal static Appointment Load(XElement e, string id)
        {
            var a = new Appointment
            {
                EntryID = BitConverter.ToString(MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(id))).Replace("-", ""),
                Subject = (string)e.Attribute("subject"),
                Location = (string)e.Attribute("location"),
                Body = (string)e.Attribute("body"),
                Categories = (string)e.Attribute("categories"),
                Start = Date(e.Attribute("start"), NotSet),
                CreationTime = Date(e.Attribute("created"), NotSet),
                Sensitivity = e.Attribute("sensitivity") == null ? OlSensitivity.olNormal : (OlSensitivity)Enum.Parse(typeof(OlSensitivity), (string)e.Attribute("sensitivity")),
                Importance = e.Attribute("importance") == null ? OlImportance.olImportanceNormal : (OlImportance)Enum.Parse(typeof(OlImportance), (string)e.Attribute("importance")),
                ReminderSet = e.Attribute("reminder") != null,
                ReminderMinutesBeforeStart = e.Attribute("reminder") == null ? 0 : (int)e.Attribute("reminder"),
                Recurrence = (string)e.Attribute("recurrence"),
                Interval = e.Attribute("interval") == null ? 1 : (int)e.Attribute("interval"),
            };
            a.End = Date(e.Attribute("end"), a.Start == NotSet ? NotSet : a.Start.AddMinutes(30));
            a.Until = Date(e.Attribute("until"), DateTime.MaxValue);
            return a;
        }

        /// <summary>This appointment's occurrences in order: itself alone, or every repeat up to Until.</summary>
        internal IEnumerable<Appointment> Occurrences()
        {
            yield return this;
            if (Recurrence == null) yield break;
            for (int n = 1; ; n++)
            {
                int k = n * Interval;
                DateTime s;
                switch (Recurrence)
                {
                    case "daily": s = Start.AddDays(k); break;
                    case "weekly": s = Start.AddDays(7 * k); break;
                    case "monthly": s = Start.AddMonths(k); break;
                    case "yearly": s = Start.AddYears(k); break;
                    default: throw new COMException("Unknown recurrence: " + Recurrence);
                }
                if (s.Date > Until.Date || s.Year > 4500) yield break;
                var o = (Appointment)MemberwiseClone();
                o.Start = s;
                o.End = s + (End - Start);
                yield return o;
            }
        }
    }

    /// <summary>An Items collection: the folder's appointments, a sort, the recurrence flag and the filters applied.</summary>
    internal class ItemList : Items
    {
        readonly List<Appointment> items;
        readonly List<Func<Appointment, bool>> filters = new List<Func<Appointment, bool>>();
        // The latest Start the filters let through (when they bound it), to end an open-ended series.
        DateTime? startLimit;
        string sortBy;
        bool descending;

        public bool IncludeRecurrences { get; set; }

        internal ItemList(List<Appointment> items) { this.items = items; }

        public int Count => items.Count(a => filters.All(f => f(a)));

        public void Sort(string Property, object Descending = null)
        {
            sortBy = Property.Trim('[', ']');
            descending = Descending != null && Convert.ToBoolean(Descending);
        }

        public Items Restrict(string Filter)
        {
            var r = new ItemList(items) { sortBy = sortBy, descending = descending, IncludeRecurrences = IncludeRecurrences, startLimit = startLimit };
            r.filters.AddRange(filters);
            var terms = Regex.Matches(Filter, @"\s*(?:(AND|OR)\s+)?\[(\w+)\]\s*(<=|>=|<>|=|<|>)\s*'([^']*)'\s*", RegexOptions.IgnoreCase);
            if (terms.Count == 0 || terms.Cast<Match>().Sum(m => m.Length) != Filter.Length)
                throw new COMException("Cannot parse condition: " + Filter);
            // OR of AND groups.
            var groups = new List<List<Func<Appointment, bool>>> { new List<Func<Appointment, bool>>() };
            foreach (Match m in terms)
            {
                if (m.Groups[1].Value.Equals("OR", StringComparison.OrdinalIgnoreCase)) groups.Add(new List<Func<Appointment, bool>>());
                groups.Last().Add(Condition(m.Groups[2].Value, m.Groups[3].Value, m.Groups[4].Value));
            }
            r.filters.Add(a => groups.Any(g => g.All(c => c(a))));
            if (groups.Count == 1)
                foreach (Match m in terms)
                    if (m.Groups[2].Value.Equals("Start", StringComparison.OrdinalIgnoreCase) && m.Groups[3].Value.StartsWith("<"))
                    {
                        DateTime d = ParseDate(m.Groups[4].Value);
                        if (r.startLimit == null || d < r.startLimit) r.startLimit = d;
                    }
            return r;
        }

        static DateTime ParseDate(string s)
        {
            DateTime d;
            if (DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)) return d;
            return DateTime.Parse(s, CultureInfo.InvariantCulture);
        }

        static object Value(Appointment a, string property)
        {
            var p = typeof(Appointment).GetProperty(property);
            if (p == null) throw new COMException("Unknown property: " + property);
            return p.GetValue(a, null);
        }

        static Func<Appointment, bool> Condition(string property, string op, string text)
        {
            return a =>
            {
                object v = Value(a, property);
                int c;
                if (v is DateTime) c = ((DateTime)v).CompareTo(ParseDate(text));
                else if (v is string || v == null) c = string.Compare((string)v ?? "", text, StringComparison.OrdinalIgnoreCase);
                else if (v is Enum) c = Convert.ToInt32(v).CompareTo(int.TryParse(text, out int n) ? n : Convert.ToInt32(Enum.Parse(v.GetType(), text)));
                else if (v is bool) c = ((bool)v).CompareTo(text == "1" || text.Equals("True", StringComparison.OrdinalIgnoreCase));
                else c = Convert.ToDouble(v).CompareTo(double.Parse(text, CultureInfo.InvariantCulture));
                switch (op)
                {
                    case "=": return c == 0;
                    case "<>": return c != 0;
                    case "<": return c < 0;
                    case "<=": return c <= 0;
                    case ">": return c > 0;
                    default: return c >= 0;
                }
            };
        }

        /// <summary>Every occurrence of every appointment, merged in ascending Start order (may be endless).</summary>
        IEnumerable<Appointment> AllOccurrences()
        {
            var heads = items.Select(a => a.Occurrences().GetEnumerator()).Where(e => e.MoveNext()).ToList();
            while (heads.Count > 0)
            {
                var first = heads.OrderBy(e => e.Current.Start).First();
                yield return first.Current;
                if (!first.MoveNext()) heads.Remove(first);
            }
        }

        public IEnumerator GetEnumerator()
        {
            bool byStart = sortBy != null && sortBy.Equals("Start", StringComparison.OrdinalIgnoreCase) && !descending;
            IEnumerable<Appointment> list;
            if (IncludeRecurrences && byStart)
                list = AllOccurrences().TakeWhile(a => startLimit == null || a.Start <= startLimit);
            else if (sortBy != null)
            {
                var sorted = items.OrderBy(a => Value(a, sortBy));
                list = descending ? sorted.Reverse() : sorted;
            }
            else
                list = items;
            foreach (var a in list)
                if (filters.All(f => f(a))) yield return a;
        }
    }

    internal class Session : NameSpace
    {
        string profile;

        public void Logon(object Profile = null, object Password = null, object ShowDialog = null, object NewSession = null)
        {
            string name = Profile as string;
            if (!string.IsNullOrEmpty(name) && !(ShowDialog != null && Convert.ToBoolean(ShowDialog)))
            {
                if (!ApplicationClass.Profiles().Any(p => (string)p.Attribute("name") == name))
                    throw new COMException("The profile \"" + name + "\" was not found.");
                profile = name;
            }
        }

        public Folders Folders
        {
            get
            {
                var stores = new FolderList();
                XElement p = ApplicationClass.Profiles().FirstOrDefault(e => (string)e.Attribute("name") == profile)
                    ?? ApplicationClass.Profiles().FirstOrDefault(e => (string)e.Attribute("default") == "true")
                    ?? ApplicationClass.Profiles().FirstOrDefault();
                if (p != null)
                    stores.AddRange((p.Name == "store" ? new[] { p } : p.Elements("store")).Select(s => (MAPIFolder)ApplicationClass.Load(s, (string)s.Attribute("name"), "", this)));
                return stores;
            }
        }

        static MAPIFolder Find(IEnumerable folders, string entryId, string storeId)
        {
            foreach (MAPIFolder f in folders)
            {
                if ((storeId == null || f.StoreID == storeId) && f.EntryID == entryId) return f;
                if (storeId != null && f.StoreID != storeId) continue;
                var found = Find(f.Folders, entryId, storeId);
                if (found != null) return found;
            }
            return null;
        }

        public MAPIFolder GetFolderFromID(string EntryIDFolder, object EntryIDStore = null)
        {
            return Find(Folders, EntryIDFolder, EntryIDStore as string)
                ?? throw new COMException("The operation failed. An object could not be found.");
        }
    }

    /// <summary>The application object; ApplicationClass is what the caller creates.</summary>
    public class ApplicationClass : Application
    {
        internal static string StoreFile
        {
            get
            {
                string f = Environment.GetEnvironmentVariable("OUTLOOK_STORE");
                if (string.IsNullOrEmpty(f))
                    f = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".config", "Outlook", "store.xml");
                return f;
            }
        }

        /// <summary>The profiles in the store file: its &lt;profile&gt; elements, else the root itself as the one profile.</summary>
        internal static IEnumerable<XElement> Profiles()
        {
            if (!File.Exists(StoreFile)) return new XElement[0];
            XElement root = XDocument.Load(StoreFile).Root;
            return root.Elements("profile").Any() ? root.Elements("profile") : new[] { root };
        }

        internal static Folder Load(XElement e, string storeId, string path, object parent)
        {
            var f = new Folder
            {
                Name = (string)e.Attribute("name"),
                StoreID = storeId,
                EntryID = path,
                DefaultItemType = e.Attribute("type") == null ? OlItemType.olMailItem : (OlItemType)Enum.Parse(typeof(OlItemType), (string)e.Attribute("type")),
                Element = e,
                Parent = parent,
            };
            var children = new FolderList();
            children.AddRange(e.Elements("folder").Select(c => (MAPIFolder)Load(c, storeId, path + "/" + (string)c.Attribute("name"), f)));
            f.Folders = children;
            return f;
        }

        public NameSpace GetNamespace(string type)
        {
            return new Session();
        }
    }
}
