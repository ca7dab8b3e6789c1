// Stand-in for Outlook (Microsoft.Office.Interop.Outlook), a host program: a plain mail store
// whose folders come from an XML file on this machine, named by the environment variable
// OUTLOOK_STORE (default ~/.config/Outlook/store.xml):
//   <store name="Personal Folders"><folder name="Calendar" type="olAppointmentItem" /></store>
// Only the members the project calls are here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlItemType { olMailItem = 0, olAppointmentItem = 1, olContactItem = 2, olTaskItem = 3, olJournalItem = 4, olNoteItem = 5, olPostItem = 6, olDistributionListItem = 7 }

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
    }

    public interface _NameSpace
    {
        Folders Folders { get; }
    }

    public interface NameSpace : _NameSpace { }

    public interface Application { }

    internal class FolderList : List<MAPIFolder>, Folders { }

    internal class Folder : MAPIFolder
    {
        public string Name { get; set; }
        public string StoreID { get; set; }
        public string EntryID { get; set; }
        public OlItemType DefaultItemType { get; set; }
        public Folders Folders { get; set; }
        internal XElement Element;
    }

    internal class Session : NameSpace
    {
        public Folders Folders { get; set; }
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

        internal static Folder Load(XElement e, string storeId, string path)
        {
            var f = new Folder
            {
                Name = (string)e.Attribute("name"),
                StoreID = storeId,
                EntryID = path,
                DefaultItemType = e.Attribute("type") == null ? OlItemType.olMailItem : (OlItemType)Enum.Parse(typeof(OlItemType), (string)e.Attribute("type")),
                Element = e,
            };
            var children = new FolderList();
            children.AddRange(e.Elements("folder").Select(c => (MAPIFolder)Load(c, storeId, path + "/" + (string)c.Attribute("name"))));
            f.Folders = children;
            return f;
        }

        public NameSpace GetNamespace(string type)
        {
            var stores = new FolderList();
            if (File.Exists(StoreFile))
                stores.AddRange(XDocument.Load(StoreFile).Root.Elements("store").Concat(
                    XDocument.Load(StoreFile).Root.Name == "store" ? new[] { XDocument.Load(StoreFile).Root } : new XElement[0])
                    .Select(s => (MAPIFolder)Load(s, (string)s.Attribute("name"), "")));
            return new Session { Folders = stores };
        }
    }
}
