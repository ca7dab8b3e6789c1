"""Stand-in for the cinema site's pages read by the Movie Showtimes plugin: the theater list for
a zip code (www.fandango.com/<zip>_movietimes/?date=M/d/yyyy) and a theater's printable showtime
page (www.fandango.com/theaterpage-prn.aspx?tid=<theater id>&date=M/d/yyyy). Both are built from
the request with this module's own small tables of theaters (by the zip code's first three
digits) and movies: each day's showtimes are worked out from the theater's opening hour (earlier
at weekends), each movie's running time and a cleaning break, and the times already past today
are shown without a ticket link. Schedules are published for DAYS_AHEAD days from today; a later
date gets the site's "could not be found" page, an unknown theater its "Error 404" page and an
unknown zip code "No theaters available for ..."."""
import datetime, html, re
from urllib.parse import parse_qs

HOSTS = ["www.fandango.com", "fandango.com"]
DAYS_AHEAD = 10

# title, rating, running time in minutes
MOVIES = [
    ("The Long Drive Home", "PG-13", 112),
    ("Fish &amp; Chips: The Movie", "PG", 94),
    ("Midnight Harbor", "R", 128),
    ("Robots on Holiday", "G", 88),
    ("A Quiet Year", "PG-13", 105),
    ("Thunder Valley", "PG-13", 139),
]
# zip code prefix: [(theater id, name, address, indexes into MOVIES)]
THEATERS = {
    "627": [("aaspr", "Springfield Cinema 8", "2500 Wabash Ave, Springfield, IL 62704", [0, 1, 2, 3]),
            ("aasdt", "Downtown Twin Springfield", "210 S 5th St, Springfield, IL 62701", [4, 5])],
    "606": [("aacmb", "Music Box", "3733 N Southport Ave, Chicago, IL 60613", [2, 4]),
            ("aachi", "Chicago Loop Theatre", "22 W Monroe St, Chicago, IL 60603", [0, 2, 5]),
            ("aacnv", "Navy Pier Screens", "600 E Grand Ave, Chicago, IL 60611", [1, 3])],
    "100": [("aanyc", "Chelsea Cinemas 9", "260 W 23rd St, New York, NY 10011", [0, 1, 2, 3, 4, 5])],
    "902": [("aabvh", "Beverly Hills Playhouse", "8440 Wilshire Blvd, Beverly Hills, CA 90211", [3, 5])],
}
NOT_FOUND = "<html><head><title>Fandango</title></head><body><h1>Error 404</h1><p>The page you requested is not here.</p></body></html>\n"


def theater(tid):
    for lst in THEATERS.values():
        for t in lst:
            if t[0] == tid:
                return t
    return None


def day_of(q):
    try:
        return datetime.datetime.strptime(q.get("date", [""])[0], "%m/%d/%Y").date()
    except ValueError:
        return datetime.date.today()


def clock(minutes):
    h, m = divmod(minutes, 60)
    return "%d:%02d%s" % ((h - 1) % 12 + 1, m, "pm" if h >= 12 else "am")


def shows(t, day):
    """(movie, [start minutes]) for each movie the theater plays that day."""
    first = 11 * 60 if day.weekday() >= 5 else 13 * 60
    out = []
    for i, n in enumerate(t[3]):
        gap = -(-(MOVIES[n][2] + 25) // 5) * 5
        out.append((MOVIES[n], list(range(first + i * 20, 23 * 60, gap))))
    return out


def slug(name):
    return re.sub(r"[^a-z0-9]+", "-", name.lower()).strip("-")


def theater_list(zipcode, q):
    day = day_of(q)
    found = THEATERS.get(zipcode[:3]) if re.match(r"^\d{5}$", zipcode) else None
    head = "<html><head><title>Movie Times for %s | Fandango</title></head><body>\n" % html.escape(zipcode)
    if not found:
        return head + "<div class=\"noResults\">No theaters available for %s on %s.</div>\n</body></html>\n" % (
            html.escape(zipcode), day.strftime("%A, %B %d"))
    opts = "".join("<option value=\"/%s_%s/theaterpage?date=%s\">%s</option>\n" % (
        slug(t[1]), t[0], "%d/%d/%d" % (day.month, day.day, day.year), t[1]) for t in found)
    return (head + "<div id=\"theaterSelect\"><label>Theaters near %s</label>\n"
            "<select class=\"allTheaters\" name=\"theaters\">\n<option value=\"\">Select a theater</option>\n%s</select>\n</div>\n"
            "</body></html>\n" % (html.escape(zipcode), opts))


def theater_page(q):
    t = theater(q.get("tid", [""])[0])
    if t is None:
        return NOT_FOUND
    day = day_of(q)
    today = datetime.date.today()
    out = ["<html><head><title>%s Showtimes | Fandango</title></head><body>\n" % t[1],
           "<div id=\"theaterInfo\"><h2>%s</h2><p>%s</p></div>\n" % (t[1], t[2])]
    if not 0 <= (day - today).days < DAYS_AHEAD:
        out.append("<p>Showtimes for %s could not be found.</p>\n" % day.strftime("%A, %B %d"))
    else:
        now = datetime.datetime.now()
        past = now.hour * 60 + now.minute if day == today else -1
        out.append("<div class=\"movie_list\">\n")
        for (title, rating, length), times in shows(t, day):
            lis = "".join("<li class=\"past\">%s</li>" % clock(m) if m <= past else
                          "<li><a href=\"/buy?tid=%s&amp;time=%d\">%s<span class=\"buy\">Buy</span></a></li>" % (t[0], m, clock(m))
                          for m in times)
            out.append("<table>\n<tr><td class=\"movieInfo\"><h3><span>%s</span></h3>\n(%s) &#8226; %d hr %d min\n</td>"
                       "<td><ul class=\"times\">%s</ul></td></tr>\n</table>\n" % (title, rating, length // 60, length % 60, lis))
        out.append("</div>\n")
    out.append("<div id=\"footerContainer\"><table><tr><td>Fandango</td></tr></table></div>\n</body></html>\n")
    return "".join(out)


def handle(url):
    q = parse_qs(url.query)
    m = re.match(r"^/([^/_]+)_movietimes/?$", url.path)
    if m:
        return 200, "text/html", theater_list(m.group(1), q)
    if url.path.lower() == "/theaterpage-prn.aspx":
        return 200, "text/html", theater_page(q)
    return 200, "text/html", NOT_FOUND
