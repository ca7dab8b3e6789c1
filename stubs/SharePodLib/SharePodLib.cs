// Stand-in for SharePodLib, the iPod device library. A connected iPod here is a folder on this
// machine laid out as an iPod (Notes/, Contacts/, Calendars/, iPod_Control/iTunes/iTunesDB).
// Which folders count as connected comes from a setting: the file named by the environment
// variable SHAREPOD_IPODS (default ~/.config/SharePodLib/ipods.txt), one folder a line.
// Device raises IPodConnected / IPodDisconnected when that list changes; Eject drops the folder.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;

namespace SharePodLib
{
    public enum IPodLoadAction { LoadDevice, NoSync }

    public class SharePodLib
    {
        public static readonly List<string> RegisteredFileSystems = new List<string> { "folder" };

        internal static string ListFile
        {
            get
            {
                string f = Environment.GetEnvironmentVariable("SHAREPOD_IPODS");
                if (string.IsNullOrEmpty(f))
                    f = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".config", "SharePodLib", "ipods.txt");
                return f;
            }
        }

        internal static List<string> ConnectedFolders()
        {
            if (!File.Exists(ListFile)) return new List<string>();
            return File.ReadAllLines(ListFile).Select(l => l.Trim()).Where(l => l.Length > 0 && Directory.Exists(l))
                .Select(l => Path.GetFullPath(l).TrimEnd(Path.DirectorySeparatorChar) + Path.DirectorySeparatorChar).ToList();
        }
    }

    public class Playlist
    {
        public string Name { get; set; }
    }

    public class IPodFileSystem
    {
        internal readonly string Root;

        internal IPodFileSystem(string root)
        {
            Root = root;
            DriveLetter = root.TrimEnd(Path.DirectorySeparatorChar) + "\\";
        }

        /// <summary>
        /// The iPod's root folder, ending with a backslash as a drive such as E:\ does, which
        /// the callers join paths to (Mono's MONO_IOMAP=all maps the backslashes).
        /// </summary>
        public string DriveLetter { get; private set; }

        public string ITunesFolderPath
        {
            get { return Path.Combine(Root, "iPod_Control", "iTunes"); }
        }

        public bool FileExists(string path) { return File.Exists(path); }

        public Stream OpenFile(string path, FileAccess access)
        {
            return new FileStream(path, access == FileAccess.Read ? FileMode.Open : FileMode.OpenOrCreate, access, FileShare.ReadWrite);
        }
    }

    public class IPod
    {
        internal IPod(string root)
        {
            FileSystem = new IPodFileSystem(root);
            Playlists = new List<Playlist> { new Playlist { Name = new DirectoryInfo(root).Name } };
        }

        public IPodFileSystem FileSystem { get; private set; }

        /// <summary>The first playlist is the master playlist, named after the iPod.</summary>
        public List<Playlist> Playlists { get; private set; }

        public static List<IPod> GetAllConnectedIPods(IPodLoadAction action)
        {
            return SharePodLib.ConnectedFolders().Select(f => new IPod(f)).ToList();
        }

        /// <summary>Takes this iPod's folder off the connected list.</summary>
        public void Eject()
        {
            string list = SharePodLib.ListFile;
            if (!File.Exists(list)) return;
            string me = FileSystem.Root.TrimEnd(Path.DirectorySeparatorChar);
            File.WriteAllLines(list, File.ReadAllLines(list).Where(l => l.Trim().Length == 0 ||
                !Directory.Exists(l.Trim()) || Path.GetFullPath(l.Trim()).TrimEnd(Path.DirectorySeparatorChar) != me));
            Device.Poll();
        }
    }

    public delegate void IPodConnectedHandler(IPod iPod);
    public delegate void IPodDisconnectedHandler(EventArgs args);

    public static class Device
    {
        public static event IPodConnectedHandler IPodConnected;
        public static event IPodDisconnectedHandler IPodDisconnected;

        static Timer timer;
        static List<string> known = new List<string>();

        public static void ListenForDeviceChanges(IntPtr handle)
        {
            known = SharePodLib.ConnectedFolders();
            if (timer == null) timer = new Timer(_ => Poll(), null, 2000, 2000);
        }

        /// <summary>Ends the notifications: the timer stops and the window's handlers are let go.</summary>
        public static void StopListeningForDeviceChanges()
        {
            if (timer != null) timer.Dispose();
            timer = null;
            IPodConnected = null;
            IPodDisconnected = null;
        }

        internal static void Poll()
        {
            if (timer == null) return;
            var now = SharePodLib.ConnectedFolders();
            var added = now.Except(known).ToList();
            bool removed = known.Except(now).Any();
            known = now;
            foreach (var f in added)
                if (IPodConnected != null) IPodConnected(new IPod(f));
            if (removed && IPodDisconnected != null) IPodDisconnected(EventArgs.Empty);
        }
    }
}
