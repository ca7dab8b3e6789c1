// Stand-in for iTunes, a host program, as its scripting interface iTunesLib (Interop.iTunesLib)
// is called: a music library whose tracks and playlists come from an XML file on this machine,
// named by the environment variable ITUNES_LIBRARY (default ~/.config/iTunes/library.xml), and
// saved back to it on every change:
//   <library>
//     <track id="1" name="Song" album="Album" artist="Artist" rating="60" playedCount="3" playedDate="2024-01-02T10:00:00" />
//     <playlist id="2" name="Folder" folder="true">
//       <playlist id="3" name="Mix"><item track="1" /></playlist>
//     </playlist>
//     <playlist id="4" name="Top Rated" smart="true"><item track="1" /></playlist>
//   </library>
// The library playlist ("Library", every track) comes first in LibrarySource.Playlists, then
// every playlist and folder in file order. One library is shared by all the objects of the
// process, as the one running iTunes is, and read again when the file changes on disk. Without
// the file, creating iTunesAppClass fails as it does where iTunes is not installed.
// Only the members the project calls are here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;

namespace iTunesLib
{
    public enum ITPlaylistKind { ITPlaylistKindUnknown = 0, ITPlaylistKindLibrary = 1, ITPlaylistKindUser = 2, ITPlaylistKindCD = 3, ITPlaylistKindDevice = 4, ITPlaylistKindRadioTuner = 5 }

    public enum ITPlaylistSearchField { ITPlaylistSearchFieldAll = 0, ITPlaylistSearchFieldVisible = 1, ITPlaylistSearchFieldArtists = 2, ITPlaylistSearchFieldAlbums = 3, ITPlaylistSearchFieldComposers = 4, ITPlaylistSearchFieldSongNames = 5 }

    public interface IITTrack
    {
        string Name { get; }
        string Album { get; }
        string Artist { get; }
        int Rating { get; set; }
        int PlayedCount { get; set; }
        DateTime PlayedDate { get; set; }
        void Delete();
    }

    public interface IITTrackCollection : IEnumerable
    {
        int Count { get; }
        /// <summary>1-based, as in iTunes.</summary>
        IITTrack this[int index] { get; }
    }

    public interface IITPlaylistCollection : IEnumerable { }

    public interface IITPlaylist
    {
        string Name { get; }
        int playlistID { get; }
        ITPlaylistKind Kind { get; }
        IITUserPlaylist Parent { get; }
        IITTrackCollection Tracks { get; }
        /// <summary>The playlist's tracks whose field holds every word of the text; Nothing if none.</summary>
        IITTrackCollection Search(string SearchText, ITPlaylistSearchField SearchFields);
    }

    public interface IITLibraryPlaylist : IITPlaylist { }

    public interface IITUserPlaylist : IITPlaylist
    {
        bool Smart { get; }
        IITTrack AddTrack(object iTrackToAdd);
        IITPlaylist CreatePlaylist(string playlistName);
        IITPlaylist CreateFolder(string folderName);
    }

    public interface IITSource
    {
        IITPlaylistCollection Playlists { get; }
    }

    /// <summary>The library file, shared by every object of the process.</summary>
    internal class Library
    {
        static readonly Dictionary<string, Library> open = new Dictionary<string, Library>();
        internal readonly string File;
        internal XDocument Doc;
        DateTime stamp;
        long length;

        Library(string file) { File = file; }

        internal static Library Open()
        {
            string f = Environment.GetEnvironmentVariable("ITUNES_LIBRARY");
            if (string.IsNullOrEmpty(f))
                f = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".config", "iTunes", "library.xml");
            if (!System.IO.File.Exists(f))
                throw new COMException("COM object with CLSID {DC0C2640-1415-4644-875C-6F4D769839BA} is either not valid or not registered.", unchecked((int)0x80040154));
            Library lib;
            if (!open.TryGetValue(f, out lib)) open[f] = lib = new Library(f);
            var info = new FileInfo(f);
            if (lib.Doc == null || info.LastWriteTimeUtc != lib.stamp || info.Length != lib.length)
            {
                lib.Doc = XDocument.Load(f);
                lib.Remember();
            }
            return lib;
        }

        void Remember()
        {
            var info = new FileInfo(File);
            stamp = info.LastWriteTimeUtc;
            length = info.Length;
        }

        internal void Save()
        {
            Doc.Save(File);
            Remember();
        }

        internal XElement Track(string id) => Doc.Root.Elements("track").FirstOrDefault(t => (string)t.Attribute("id") == id);

        internal int NewId() => Doc.Root.Descendants().Select(e => (int?)e.Attribute("id") ?? 0).DefaultIfEmpty(0).Max() + 1;

        internal IITPlaylist Playlist(XElement e) => new UserPlaylist(this, e);

        internal XElement Create(XElement parent, string name, bool folder)
        {
            var e = new XElement("playlist", new XAttribute("id", NewId()), new XAttribute("name", name ?? ""));
            if (folder) e.SetAttributeValue("folder", "true");
            parent.Add(e);
            Save();
            return e;
        }
    }

    internal class TrackList : List<IITTrack>, IITTrackCollection
    {
        public new IITTrack this[int index] => base[index - 1];
    }

    internal class PlaylistList : List<IITPlaylist>, IITPlaylistCollection { }

    /// <summary>A track as reached through a playlist: Delete takes it out of that playlist
    /// (out of the whole library, for the library playlist).</summary>
    internal class Track : IITTrack
    {
        readonly Library lib;
        internal readonly XElement Element;
        readonly XElement item;

        internal Track(Library lib, XElement element, XElement item) { this.lib = lib; Element = element; this.item = item; }

        string Text(string name) => (string)Element.Attribute(name) ?? "";

        void Set(string name, object value)
        {
            Element.SetAttributeValue(name, value);
            lib.Save();
        }

        public string Name => Text("name");
        public string Album => Text("album");
        public string Artist => Text("artist");

        public int Rating
        {
            get => (int?)Element.Attribute("rating") ?? 0;
            set
            {
                if (value < 0 || value > 100) throw new ArgumentOutOfRangeException(nameof(Rating), "A rating is 0 to 100.");
                Set("rating", value);
            }
        }

        public int PlayedCount
        {
            get => (int?)Element.Attribute("playedCount") ?? 0;
            set => Set("playedCount", value);
        }

        public DateTime PlayedDate
        {
            get => Element.Attribute("playedDate") == null ? DateTime.MinValue : DateTime.Parse((string)Element.Attribute("playedDate"));
            set => Set("playedDate", value.ToString("s"));
        }

        public void Delete()
        {
            if (item != null)
                item.Remove();
            else
            {
                string id = (string)Element.Attribute("id");
                lib.Doc.Root.Descendants("item").Where(i => (string)i.Attribute("track") == id).Remove();
                Element.Remove();
            }
            lib.Save();
        }
    }

    internal abstract class Playlist : IITPlaylist
    {
        protected readonly Library lib;
        internal readonly XElement Element;

        protected Playlist(Library lib, XElement element) { this.lib = lib; Element = element; }

        public abstract string Name { get; }
        public abstract ITPlaylistKind Kind { get; }
        public int playlistID => (int?)Element.Attribute("id") ?? 0;

        public IITUserPlaylist Parent => Element.Parent != null && Element.Parent.Name == "playlist" ? new UserPlaylist(lib, Element.Parent) : null;

        protected abstract IEnumerable<Track> Items();

        public IITTrackCollection Tracks
        {
            get { var l = new TrackList(); l.AddRange(Items()); return l; }
        }

        public IITTrackCollection Search(string SearchText, ITPlaylistSearchField SearchFields)
        {
            string[] words = (SearchText ?? "").Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            var found = new TrackList();
            foreach (Track t in Items())
            {
                string[] fields;
                switch (SearchFields)
                {
                    case ITPlaylistSearchField.ITPlaylistSearchFieldSongNames: fields = new[] { t.Name }; break;
                    case ITPlaylistSearchField.ITPlaylistSearchFieldArtists: fields = new[] { t.Artist }; break;
                    case ITPlaylistSearchField.ITPlaylistSearchFieldAlbums: fields = new[] { t.Album }; break;
                    case ITPlaylistSearchField.ITPlaylistSearchFieldComposers: fields = new[] { (string)t.Element.Attribute("composer") ?? "" }; break;
                    default: fields = new[] { t.Name, t.Artist, t.Album }; break;
                }
                string text = string.Join("\n", fields);
                if (words.Length > 0 && words.All(w => text.IndexOf(w, StringComparison.OrdinalIgnoreCase) >= 0))
                    found.Add(t);
            }
            return found.Count > 0 ? found : null;
        }
    }

    internal class LibraryPlaylist : Playlist, IITLibraryPlaylist
    {
        internal LibraryPlaylist(Library lib) : base(lib, lib.Doc.Root) { }
        public override string Name => (string)Element.Attribute("name") ?? "Library";
        public override ITPlaylistKind Kind => ITPlaylistKind.ITPlaylistKindLibrary;
        protected override IEnumerable<Track> Items() => Element.Elements("track").Select(t => new Track(lib, t, null)).ToList();
    }

    internal class UserPlaylist : Playlist, IITUserPlaylist
    {
        internal UserPlaylist(Library lib, XElement element) : base(lib, element) { }
        public override string Name => (string)Element.Attribute("name") ?? "";
        public override ITPlaylistKind Kind => ITPlaylistKind.ITPlaylistKindUser;
        public bool Smart => (bool?)Element.Attribute("smart") ?? false;

        protected override IEnumerable<Track> Items() =>
            Element.Elements("item").Select(i => new { i, t = lib.Track((string)i.Attribute("track")) })
                .Where(x => x.t != null).Select(x => new Track(lib, x.t, x.i)).ToList();

        public IITTrack AddTrack(object iTrackToAdd)
        {
            if (Smart) throw new InvalidOperationException("Tracks cannot be added to a smart playlist.");
            var track = iTrackToAdd as Track;
            if (track == null || track.Element.Document != lib.Doc) throw new ArgumentException("Not a track of this library.", nameof(iTrackToAdd));
            var item = new XElement("item", new XAttribute("track", (string)track.Element.Attribute("id")));
            Element.Add(item);
            lib.Save();
            return new Track(lib, track.Element, item);
        }

        public IITPlaylist CreatePlaylist(string playlistName) => new UserPlaylist(lib, lib.Create(Element, playlistName, false));
        public IITPlaylist CreateFolder(string folderName) => new UserPlaylist(lib, lib.Create(Element, folderName, true));
    }

    internal class Source : IITSource
    {
        readonly Library lib;
        internal Source(Library lib) { this.lib = lib; }

        public IITPlaylistCollection Playlists
        {
            get
            {
                var l = new PlaylistList { new LibraryPlaylist(lib) };
                l.AddRange(lib.Doc.Root.Descendants("playlist").Select(e => (IITPlaylist)new UserPlaylist(lib, e)));
                return l;
            }
        }
    }

    /// <summary>The application object; the caller creates it with New.</summary>
    public class iTunesAppClass
    {
        readonly Library lib = Library.Open();

        public IITSource LibrarySource => new Source(lib);
        public IITLibraryPlaylist LibraryPlaylist => new LibraryPlaylist(lib);
        public IITPlaylist CreatePlaylist(string playlistName) => new UserPlaylist(lib, lib.Create(lib.Doc.Root, playlistName, false));
        public IITPlaylist CreateFolder(string folderName) => new UserPlaylist(lib, lib.Create(lib.Doc.Root, folderName, true));
    }
}
