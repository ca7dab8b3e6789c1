"""Stand-in for the UK and Ireland cinema listings site (uk.movies.yahoo.com/cinemas/index.html),
read by the MoviesYahooUK plugin.
- ?zip=<town or postcode>&sp=dr: the cinema search. The town is matched by name, a postcode by its
  area letters (SW1A 1AA -> SW); the page echoes the place back in its zip field and lists the
  place's cinemas as options of the "cid" select after the "*" (all cinemas) one. A place with no
  cinemas gets "No cinemas were found".
- ?cid=<code>&sp=cr&zip=<place>: one cinema's page. Each film it shows is an <h4> link
  "Title (rating)" followed by a timetable, one row per day for the seven days from today
  (day/month in the row's <th>, each time in its own <td>). The films and times come from this
  module's small film table, picked by the cinema's code and the day, so they change from day to
  day but are the same on every request. A cinema with nothing on, or an unknown code, gets
  "There are no films showing"."""
import datetime
from html import escape
from urllib.parse import parse_qs

HOSTS = ["uk.movies.yahoo.com"]

# place -> (postcode areas, [(cinema code, cinema name)])
PLACES = {
    "London": (["SW", "W", "WC", "EC", "N", "NW", "E", "SE"],
               [("1101", "Leicester Square Picture Palace"), ("1102", "Riverside Screen Hammersmith"),
                ("1103", "Camden Roxy")]),
    "Manchester": (["M"], [("2201", "Deansgate Filmhouse"), ("2202", "Salford Quays Cinema")]),
    "Edinburgh": (["EH"], [("3301", "Lothian Road Playhouse")]),
    "Dublin": (["D"], [("4401", "O'Connell Street Cinema"), ("4402", "Liffey Screens")]),
    "Cardiff": (["CF"], [("5501", "Cathays Regal")]),
    "Lerwick": (["ZE"], []),
}
# Films on release: (title, BBFC/IFCO rating, first showing hour)
FILMS = [("The Long Voyage Home", "PG", 11), ("Night Train to Leeds", "15", 13), ("Paper Kites", "U", 10),
         ("Brass and Steel", "12A", 12), ("A Quiet Harbour", "12A", 14), ("The Last Orchard", "18", 17)]
# A cinema that is closed for refurbishment has nothing on.
CLOSED = {"5501"}


def page(title, body):
    return 200, "text/html; charset=UTF-8", (
        '<html><head><meta http-equiv="Content-Type" content="text/html; charset=UTF-8">'
        "<title>%s - Cinemas</title></head><body>\n%s\n</body></html>\n" % (escape(title), body))


def find_place(text):
    key = " ".join(text.split()).lower()
    for name, (areas, cinemas) in PLACES.items():
        if name.lower() == key:
            return name, cinemas
    outward = key.upper().split(" ")[0] if key else ""
    area = outward[:len(outward) - len(outward.lstrip("ABCDEFGHIJKLMNOPQRSTUVWXYZ"))]
    if area and area != outward and outward[len(area)].isdigit():
        for name, (areas, cinemas) in PLACES.items():
            if area in areas:
                return " ".join(text.split()).upper(), cinemas
    return None, []


def search(place):
    shown, cinemas = find_place(place)
    form = ('<form action="/cinemas/index.html" method="get">Town or postcode: '
            '<input type="text" name="zip" value="%s" size="20"><input type="hidden" name="sp" value="dr">'
            % escape(shown or place, quote=True))
    if not cinemas:
        return page("Cinema search", form + "</form>\n<p>No cinemas were found near %s. Please check the "
                    "spelling or try a nearby town.</p>" % escape(place))
    options = "".join('<option value="%s">%s</option>\n' % (code, escape(name, quote=False)) for code, name in cinemas)
    return page("Cinemas near " + shown, form + '\n<select name="cid">\n<option value="*" selected>All cinemas</option>\n'
                + options + '</select><input type="submit" value="Go"></form>')


def cinema(code):
    for place, (areas, cinemas) in PLACES.items():
        for c, name in cinemas:
            if c == code:
                return name
    return None


def listings(code):
    name = cinema(code)
    head = "<h2>%s</h2>\n" % escape(name or "Cinema")
    films = [] if name is None or code in CLOSED else \
        [f for i, f in enumerate(FILMS) if (int(code) + i) % 3 != 0]
    if not films:
        return page(name or "Cinema", head + "<p>There are no films showing at this cinema this week.</p>")
    today = datetime.date.today()
    out = [head]
    for title, rating, first in films:
        out.append("<div class='film'><h4><a href='/movies/%s.html'>%s (%s)</a></h4>\n<table class='timetable'>\n"
                   % (title.lower().replace(" ", "-").replace("&", "and"), escape(title, quote=False), rating))
        for n in range(7):
            day = today + datetime.timedelta(days=n)
            shows = 2 + (int(code) + n + first) % 3
            times = "".join("<td>%02d:%02d</td>" % (first + 3 * k, (15 * (n + k)) % 60) for k in range(shows))
            out.append("<tr><th class='day'><b>%d/%d</b></th>%s</tr>\n" % (day.day, day.month, times))
        out.append("</table></div>\n")
    return page(name, "".join(out))


def handle(url):
    q = {k: v[0] for k, v in parse_qs(url.query, keep_blank_values=True).items()}
    if url.path != "/cinemas/index.html":
        return 404, "text/html", "<html><body><h1>Page not found</h1></body></html>"
    if q.get("sp") == "cr" and "cid" in q:
        return listings(q["cid"].strip())
    return search(q.get("zip", ""))
