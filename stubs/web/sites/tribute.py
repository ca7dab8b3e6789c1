"""Stand-in for the Canadian movie listings site www.tribute.ca, read by the MoviesTribute plugin.
- /st.aspx?by_city=: the showtimes search page, whose <select  id="city"> lists every city of this
  module's small table as "<province>;<city>" values (names HTML-encoded, e.g. Montr&eacute;al).
- /st.aspx?s=1&p=<province>&c=<city>: the theatres of that city, each in a <div class="showSearch2">
  with its page link (the theatre's path on this site) and its address in <div class="tLeft">,
  after the page's genre filter. A city with no theatres, or one not in the table, lists none.
- /theatres/<province>/<city>/<theatre>/: today's showtimes at that theatre, one <div class="mshow">
  per movie in <div class="content">: the title in <strong>, the rating in brackets, then a row per
  presentation (times in <div class="rsd">, the presentation in <div class="rst">). Movies, times
  and presentations come from this module's small movie table, picked by the theatre and the day,
  so they change from day to day but are the same on every request. An unknown theatre gets the
  site's "Looks like the server" error page."""
import datetime, random, re
from html import escape
from urllib.parse import parse_qs

HOSTS = ["www.tribute.ca", "tribute.ca"]

# (province, city, city as the site writes it) -> [(theatre, street, postal code)]
CITIES = [
    ("ON", "Toronto", "Toronto", [("Bloor Street Cinemas", "55 Bloor St W", "M4W 1A5"),
                                  ("Lakeshore Cineplex", "2150 Lake Shore Blvd W", "M8V 4B2"),
                                  ("Queen West Revue", "400 Roncesvalles Ave", "M6R 2M9")]),
    ("ON", "Niagara Falls", "Niagara Falls", [("Falls Avenue Theatres", "5781 Ellen Ave", "L2G 3P4")]),
    ("BC", "Vancouver", "Vancouver", [("Granville Island Cinemas", "855 Granville St", "V6Z 1K7"),
                                      ("Kitsilano Playhouse", "2290 W 4th Ave", "V6K 1N8")]),
    ("QC", "Montreal", "Montr&eacute;al", [("Cin&eacute;ma du Parc", "3575 Avenue du Parc", "H2X 3P9")]),
    ("NU", "Iqaluit", "Iqaluit", []),
]
# (title as the site writes it, rating, also shown in 3D)
MOVIES = [("The Long Voyage Home", "PG", False), ("Northern Lights &amp; Shadows", "14A", True),
          ("Paper Kites", "G", False), ("Ice Road", "14A", True), ("A Quiet Harbour", "PG", False),
          ("The Last Orchard", "18A", False)]
GENRES = ["All", "Action", "Animation", "Comedy", "Drama", "Family", "Thriller"]


def page(status, title, body):
    return status, "text/html; charset=utf-8", (
        "<html><head><title>%s | Tribute.ca</title></head><body>\n<div class=\"header\">"
        "<a href=\"/\">Tribute.ca</a> | <a href=\"/st.aspx?by_city=\">Showtimes</a></div>\n%s\n</body></html>\n"
        % (title, body))


def slug(text):
    text = re.sub(r"&(\w)\w*;", r"\1", text.replace("&amp;", "and"))
    return re.sub(r"[^a-z0-9]+", "-", text.lower()).strip("-")


def theatres():
    for prov, city, shown, list_ in CITIES:
        for name, street, postal in list_:
            yield "/theatres/%s/%s/%s/" % (prov.lower(), slug(city), slug(name)), prov, city, shown, name, street, postal


def city_list():
    options = "".join('<option value="%s;%s">%s</option>\n' % (p, c, shown) for p, c, shown, t in CITIES)
    return page(200, "Movie Showtimes", '<form action="/st.aspx" method="get">Find showtimes in\n'
                '<select  id="city" name="city">\n<option value="">Choose a city</option>\n' + options
                + '</select>\n<input type="submit" value="Go" /></form>')


def theatre_list(prov, city):
    genres = "".join("<option>%s</option>" % g for g in GENRES)
    out = ['<h1>Theatres in %s</h1>\n<form action="/st.aspx">Genre: <select name="genre">%s</select></form>\n'
           % (escape(city), genres)]
    found = [t for t in theatres() if t[1] == prov.upper() and t[2].lower() == city.lower()]
    for path, p, c, shown, name, street, postal in found:
        out.append('<div class="showSearch2">\n<div class="tRight"><a class="tName" href="%s">%s</a></div>\n'
                   '<div class="tLeft"><a href="/maps/?q=%s">Map</a><h2 class="addr">%s<br />%s, %s %s</h2></div>\n'
                   '</div>\n' % (path, name, postal.replace(" ", "+"), street, shown, p, postal))
    if not found:
        out.append("<p>There are no theatres listed for this city.</p>\n")
    return page(200, "Theatres in " + escape(city), "".join(out))


def showtimes(path):
    match = [t for t in theatres() if t[0] == path]
    if not match:
        return page(404, "Error", "<h1>Oops!</h1><p>Looks like the server could not find that page.</p>")
    path, prov, city, shown, name, street, postal = match[0]
    today = datetime.date.today()
    rnd = random.Random("%s/%s" % (path, today.isoformat()))
    out = ['<div class="content">\n<h1>%s</h1>\n<p>%s, %s</p>\n<!-- showtimes for %s -->\n'
           % (name, street, shown, today.isoformat())]
    for title, rating, three_d in rnd.sample(MOVIES, 4):
        out.append('<div class="mshow">\n<strong><a href="/movies/%s/">%s</a></strong> (%s)<br />\n'
                   % (slug(title), title, rating))
        rows = [("Digital", 2 + rnd.randrange(3))] + ([('<a href="%s3d/">RealD</a>&nbsp;3D' % path, 1 + rnd.randrange(2))] if three_d else [])
        for label, count in rows:
            start = 11 + rnd.randrange(3)
            times = " ".join("%d:%02d" % ((start + 3 * k - 1) % 12 + 1, rnd.choice([0, 15, 30, 45])) for k in range(count))
            out.append('<div class="rsd">%s</div><div class="rst">%s</div>\n' % (times, label))
        out.append("</div>\n")
    out.append('</div>\n<div class="content-50">\n<h3>Coming soon</h3>\n<div class="mshow"><strong>Winter Tales</strong>'
               '</div>\n</div>')
    return page(200, name + " Showtimes", "".join(out))


def handle(url):
    q = {k: v[0] for k, v in parse_qs(url.query, keep_blank_values=True).items()}
    if url.path.lower() == "/st.aspx":
        if "by_city" in q:
            return city_list()
        return theatre_list(q.get("p", ""), q.get("c", ""))
    return showtimes(url.path)
