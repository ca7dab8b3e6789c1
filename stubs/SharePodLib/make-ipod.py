#!/usr/bin/env python3
"""Part of the SharePodLib stand-in (the iPod device library): lays out a folder as an iPod and
writes its track database, iPod_Control/iTunes/iTunesDB, in the binary record layout the
PluginLibrary's iTunesDB class reads (mhbd > mhsd type 1 > mhlt > mhit + mhod strings, then
mhsd type 2 > mhlp > mhyp + title mhod + mhip per track). With "compressed": true it writes
iTunesCDB instead: the same mhbd header, then the body zlib-compressed.

Usage: make-ipod.py FOLDER [SPEC]      SPEC: a JSON file, '-' for stdin, or inline JSON text.
Spec (every key optional):
  {"name": "My iPod",                                   master playlist (default: folder name)
   "tracks": [{"title": "Song", "artist": "A", "album": "B", "genre": "Rock", "composer": "",
               "comment": "", "grouping": "", "filetype": "MPEG audio file", "path": ":iPod_Control:Music:F00:X.mp3",
               "id": 1, "track": 1, "tracks": 10, "cd": 1, "cds": 1, "year": 2001, "bitrate": 192,
               "samplerate": 44100, "size": 4000000, "length_ms": 200000, "rating": 0-100 (or "stars": 0-5),
               "playcount": 3, "lastplayed": "2024-05-01 20:15:00", "modified": "...", "compilation": false}],
   "playlists": [{"name": "Road", "tracks": [1, "Song"]},     track ids or titles
                 {"name": "Mixes", "folder": true},
                 {"name": "Slow", "parent": "Mixes", "tracks": [...]}],
   "compressed": false}
A track's id defaults to its 1-based position. The master playlist holds every track.
"""
import datetime
import json
import os
import struct
import sys
import zlib

MAC_EPOCH = datetime.datetime(1904, 1, 1)


def mac_time(text):
    """Seconds since 1904-01-01 for 'YYYY-MM-DD[ HH:MM[:SS]]' (0 = never)."""
    if not text:
        return 0
    text = str(text).replace("T", " ")
    for fmt in ("%Y-%m-%d %H:%M:%S", "%Y-%m-%d %H:%M", "%Y-%m-%d"):
        try:
            return int((datetime.datetime.strptime(text, fmt) - MAC_EPOCH).total_seconds())
        except ValueError:
            pass
    raise SystemExit("bad date: " + text)


def mhod(kind, text):
    """A string record: 24-byte header, then position, byte length, encoding, UTF-16LE text."""
    data = str(text).encode("utf-16-le")
    return b"mhod" + struct.pack("<iiiii", 24, 40 + len(data), kind, 0, 0) + \
        struct.pack("<iiii", 1, len(data), 1, 0) + data


STRINGS = [(1, "title"), (2, "path"), (3, "album"), (4, "artist"), (5, "genre"), (6, "filetype"),
           (8, "comment"), (12, "composer"), (13, "grouping")]


def mhit(t):
    body = b"".join(mhod(k, t[key]) for k, key in STRINGS if t.get(key) not in (None, ""))
    count = sum(1 for k, key in STRINGS if t.get(key) not in (None, ""))
    rating = int(t["rating"]) if "rating" in t else int(t.get("stars", 0)) * 20
    h = bytearray(244)
    struct.pack_into("<4siiii", h, 0, b"mhit", 244, 244 + len(body), count, t["id"])
    struct.pack_into("<i", h, 20, 1)                                  # visible
    struct.pack_into("<BB", h, 30, 1 if t.get("compilation") else 0, rating)
    struct.pack_into("<iiiiiii", h, 36, int(t.get("size", 4000000)), int(t.get("length_ms", 200000)),
                     int(t.get("track", 0)), int(t.get("tracks", 0)), int(t.get("year", 0)),
                     int(t.get("bitrate", 192)), 0)
    struct.pack_into("<H", h, 62, int(t.get("samplerate", 44100)) & 0xFFFF)
    struct.pack_into("<i", h, 80, int(t.get("playcount", 0)))
    struct.pack_into("<Iii", h, 88, mac_time(t.get("lastplayed")), int(t.get("cd", 0)), int(t.get("cds", 0)))
    struct.pack_into("<I", h, 104, mac_time(t.get("modified")))
    struct.pack_into("<q", h, 112, 0x1000000 + t["id"])              # database id
    struct.pack_into("<i", h, 208, 1)                                 # media type: audio
    return bytes(h) + body


def mhyp(name, ids, kind, folder, parent_id, own_id):
    title = mhod(1, name)
    items = b""
    for n, i in enumerate(ids):
        items += b"mhip" + struct.pack("<iiiiiii", 76, 76, 0, 0, 0, i, n + 1) + bytes(76 - 32)
    h = bytearray(108)
    struct.pack_into("<4siiii", h, 0, b"mhyp", 108, 108 + len(title) + len(items), 1, len(ids))
    struct.pack_into("<B", h, 20, kind)                               # 1 = master playlist
    struct.pack_into("<H", h, 42, 256 if folder else 0)               # 256 marks a folder
    struct.pack_into("<q", h, 48, parent_id)
    struct.pack_into("<q", h, 68, own_id)
    return bytes(h) + title + items


def mhsd(kind, child):
    return b"mhsd" + struct.pack("<iii", 96, 96 + len(child), kind) + bytes(96 - 16) + child


def build(spec, default_name):
    tracks = [dict(t) for t in spec.get("tracks", [])]
    for n, t in enumerate(tracks):
        t.setdefault("id", n + 1)
        t.setdefault("filetype", "MPEG audio file")
        t.setdefault("path", ":iPod_Control:Music:F%02d:T%04d.mp3" % (n % 20, t["id"]))
    by_title = {t.get("title"): t["id"] for t in tracks}

    songs = b"mhlt" + struct.pack("<ii", 92, len(tracks)) + bytes(92 - 12) + b"".join(mhit(t) for t in tracks)

    ids = {}
    lists = [mhyp(spec.get("name") or default_name, [t["id"] for t in tracks], 1, False, 0, 0x2000)]
    for n, p in enumerate(spec.get("playlists", [])):
        ids[p["name"]] = 0x2001 + n
    for n, p in enumerate(spec.get("playlists", [])):
        members = [x if isinstance(x, int) else by_title[x] for x in p.get("tracks", [])]
        parent = ids[p["parent"]] if p.get("parent") else 0
        lists.append(mhyp(p["name"], members, 0, bool(p.get("folder")), parent, ids[p["name"]]))
    playlists = b"mhlp" + struct.pack("<ii", 92, len(lists)) + bytes(92 - 12) + b"".join(lists)

    body = mhsd(1, songs) + mhsd(2, playlists)
    if spec.get("compressed"):
        body = zlib.compress(body)
    header = bytearray(104)
    struct.pack_into("<4siiiii", header, 0, b"mhbd", 104, 104 + len(body), 1, 0x19, 2)
    return bytes(header) + body


def main():
    if len(sys.argv) < 2:
        raise SystemExit(__doc__)
    folder = sys.argv[1]
    arg = sys.argv[2] if len(sys.argv) > 2 else "{}"
    if arg == "-":
        spec = json.load(sys.stdin)
    elif arg.lstrip().startswith("{"):
        spec = json.loads(arg)
    else:
        with open(arg, encoding="utf-8") as f:
            spec = json.load(f)
    itunes = os.path.join(folder, "iPod_Control", "iTunes")
    os.makedirs(itunes, exist_ok=True)
    os.makedirs(os.path.join(folder, "iPod_Control", "Music"), exist_ok=True)
    for d in ("Notes", "Contacts", "Calendars"):
        os.makedirs(os.path.join(folder, d), exist_ok=True)
    name = "iTunesCDB" if spec.get("compressed") else "iTunesDB"
    for old in ("iTunesDB", "iTunesCDB"):
        if os.path.exists(os.path.join(itunes, old)):
            os.remove(os.path.join(itunes, old))
    default_name = os.path.basename(os.path.normpath(folder))
    with open(os.path.join(itunes, name), "wb") as f:
        f.write(build(spec, default_name))


if __name__ == "__main__":
    main()
