"""Stand-in for the maps site's printable route page (maps.yahoo.com/print?q1=<from>&q2=<to>), read by
the Driving Directions plugin. Each of q1 and q2 is "street, city state zip, country"; the
city is placed with this module's own small table of places (by zip or postal code, else by city
and state or province, and only in the country asked for), and the route is worked out from the
two places: the distance from their positions (with a factor for roads), the steps from the
streets given and the highways serving each place, the times from a town and a highway speed.
An address that cannot be placed gets the site's warning page instead of a route."""
import html, math, re
from urllib.parse import parse_qs

HOSTS = ["maps.yahoo.com"]

# (city, state or province, zip / postal code, country, latitude, longitude, highway serving it)
PLACES = [
    ("Springfield", "IL", "62701", "United States", 39.80, -89.65, "I-55"),
    ("Chicago", "IL", "60601", "United States", 41.89, -87.62, "I-90"),
    ("St Louis", "MO", "63101", "United States", 38.63, -90.19, "I-64"),
    ("Indianapolis", "IN", "46204", "United States", 39.77, -86.16, "I-65"),
    ("Detroit", "MI", "48226", "United States", 42.33, -83.05, "I-94"),
    ("Buffalo", "NY", "14202", "United States", 42.89, -78.88, "I-190"),
    ("New York", "NY", "10001", "United States", 40.75, -73.99, "I-95"),
    ("Boston", "MA", "02108", "United States", 42.36, -71.06, "I-90"),
    ("Seattle", "WA", "98101", "United States", 47.61, -122.33, "I-5"),
    ("Portland", "OR", "97201", "United States", 45.52, -122.68, "I-5"),
    ("Toronto", "ON", "M5H 2N2", "Canada", 43.65, -79.38, "Hwy 401"),
    ("Windsor", "ON", "N9A 6J3", "Canada", 42.31, -83.04, "Hwy 401"),
    ("Ottawa", "ON", "K1P 1J1", "Canada", 45.42, -75.70, "Hwy 417"),
    ("Montreal", "QC", "H2Y 1C6", "Canada", 45.50, -73.57, "Hwy 20"),
    ("Vancouver", "BC", "V6B 1A1", "Canada", 49.28, -123.12, "Hwy 1"),
]
TOWN_MPH, HIGHWAY_MPH, ROAD_FACTOR = 30.0, 60.0, 1.2
HEADINGS = ["north", "northeast", "east", "southeast", "south", "southwest", "west", "northwest"]


def norm(s):
    return re.sub(r"[^a-z0-9 ]", " ", s.lower().replace(".", "")).split()


def place_of(csz, country):
    """The place named by a "city, state zip" text, or None."""
    places = [p for p in PLACES if p[3].lower() == country.strip().lower()]
    up = csz.upper()
    if country.strip().lower() == "canada":
        m = re.search(r"\b([A-Z]\d[A-Z]) ?\d[A-Z]\d\b", up)
        found = [p for p in places if m and p[2].startswith(m.group(1))]
    else:
        m = re.search(r"\b(\d{5})(?:-\d{4})?\b", up)
        found = [p for p in places if m and p[2][:3] == m.group(1)[:3]]
    if found:
        return found[0]
    words = norm(csz)
    for p in places:
        city = norm(p[0])
        at = [i for i in range(len(words)) if words[i:i + len(city)] == city]
        rest = [w for w in words if w not in city and not re.match(r"^[a-z]\d[a-z]$|^\d[a-z]\d$|^\d+$", w)]
        if at and (not rest or rest == [p[1].lower()]):
            return p
    return None


def split(q):
    """(street, "city state zip", country) of one q parameter."""
    parts = [s.strip() for s in q.split(",")]
    if len(parts) < 3:
        return "", ", ".join(parts[:-1]), parts[-1]
    return parts[0], ", ".join(parts[1:-1]), parts[-1]


def miles(a, b):
    la1, lo1, la2, lo2 = map(math.radians, (a[4], a[5], b[4], b[5]))
    h = math.sin((la2 - la1) / 2) ** 2 + math.cos(la1) * math.cos(la2) * math.sin((lo2 - lo1) / 2) ** 2
    return 3958.8 * 2 * math.asin(math.sqrt(h)) * ROAD_FACTOR


def heading(a, b):
    la1, lo1, la2, lo2 = map(math.radians, (a[4], a[5], b[4], b[5]))
    y = math.sin(lo2 - lo1) * math.cos(la2)
    x = math.cos(la1) * math.sin(la2) - math.sin(la1) * math.cos(la2) * math.cos(lo2 - lo1)
    return HEADINGS[int(round(math.degrees(math.atan2(y, x)) % 360 / 45.0)) % 8]


def road_of(street):
    """The street name without its house number; the length of the town leg from the number."""
    m = re.match(r"^(\d+)\s+(.*)$", street)
    if m:
        return m.group(2), (int(m.group(1)) % 9 + 2) / 10.0
    return street, 0.5


def fmt_time(hours):
    mins = int(round(hours * 60))
    h, m = divmod(mins, 60)
    if h:
        return "%d hr%s %d min%s" % (h, "s" if h > 1 else "", m, "s" if m != 1 else "")
    return "%d min%s" % (m, "s" if m != 1 else "")


def full(street, p):
    return (street + ", " if street else "") + "%s, %s %s" % (p[0], p[1], p[2])


def route(fstreet, fp, tstreet, tp):
    """The steps as (text, miles, mph); the first and last are the end points (no distance)."""
    froad, fleg = road_of(fstreet)
    troad, tleg = road_of(tstreet)
    steps = [("Start at <b>%s</b>" % html.escape(full(fstreet, fp)), None, 0)]
    if fp == tp:
        way = HEADINGS[int(fleg * 10) % 8]
        if froad:
            steps.append(("Head %s on <b>%s</b>" % (way, html.escape(froad)), fleg, TOWN_MPH))
        if troad and troad != froad:
            steps.append(("Turn onto <b>%s</b>" % html.escape(troad), tleg, TOWN_MPH))
    else:
        way = heading(fp, tp)
        total = miles(fp, tp)
        if froad:
            steps.append(("Head %s on <b>%s</b> toward <b>%s</b>" % (way, html.escape(froad), fp[6]), fleg, TOWN_MPH))
        if fp[6] == tp[6]:
            steps.append(("Take <b>%s</b> %s toward <b>%s</b>" % (fp[6], way.upper(), tp[0]), total, HIGHWAY_MPH))
        else:
            part = round(total * 0.4, 1)
            steps.append(("Take <b>%s</b> %s" % (fp[6], way.upper()), part, HIGHWAY_MPH))
            steps.append(("Merge onto <b>%s</b> toward <b>%s</b>" % (tp[6], tp[0]), total - part, HIGHWAY_MPH))
        steps.append(("Take the exit toward <b>%s</b>" % tp[0], 0.3, TOWN_MPH))
        if troad:
            steps.append(("Turn onto <b>%s</b>" % html.escape(troad), tleg, TOWN_MPH))
    steps.append(("Arrive at <b>%s</b>" % html.escape(full(tstreet, tp)), None, 0))
    return steps


def warning(which, q):
    return ("<html><head><title>Yahoo! Maps - Driving Directions</title></head><body>\n"
            "<table class=\"ymapwarn\"><tr><td class=\"ymapicon\"><img src=\"http://maps.yahoo.com/images/iwarn.gif\"></td>"
            "<td><em class=\"ymaperrmsg\">We could not find the %s address:</em><br><b>%s</b><br>"
            "Please check the city, state or province and zip or postal code.</td></tr></table>\n</body></html>\n"
            % (which, html.escape(q)))


def page(q1, q2):
    fstreet, fcsz, fcountry = split(q1)
    tstreet, tcsz, tcountry = split(q2)
    fp, tp = place_of(fcsz, fcountry), place_of(tcsz, tcountry)
    if fp is None:
        return warning("starting", q1)
    if tp is None:
        return warning("ending", q2)
    steps = route(fstreet, fp, tstreet, tp)
    dist = sum(s[1] for s in steps if s[1])
    hours = sum(s[1] / s[2] for s in steps if s[1])
    out = ["<html><head><title>Yahoo! Maps - Driving Directions</title></head><body>\n",
           "<div id='ymapsum'>\n"]
    for label, p, street in (("START", fp, fstreet), ("FINISH", tp, tstreet)):
        out.append("<div class='ymapsf'><h4>%s</h4>\n<address>%s</address></div>\n" % (label, html.escape(full(street, p))))
    out.append("</div>\n<div id=\"ymapdd\">\n")
    n = 0
    for i, (text, leg, mph) in enumerate(steps):
        if leg is None:
            mark = "Start:" if i == 0 else "End:"
            out.append("<div class=\"dd_sne\"><div class=\"dd_sne_pt\">%s</div><div class=\"dd_sne_txt\">%s</div>"
                       "<div class=\"dd_col_d\">&nbsp;</div></div>\n" % (mark, text))
        else:
            n += 1
            out.append("<div class=\"dd_row\"><div class=\"dd_col_p\">%d.</div><div class=\"dd_col_m\">%s</div>"
                       "<div class=\"dd_col_d\">%s</div></div>\n" % (n, text, "%.1f mi" % leg))
    out.append("</div>\n<div class=\"ymapftnotes\">Total Time: %s, Total Distance: %.1f\tmi</div>\n</body></html>\n"
               % (fmt_time(hours), dist))
    return "".join(out)


def handle(url):
    if url.path.rstrip("/") != "/print":
        return 404, "text/html", "<html><body>Not found</body></html>"
    q = parse_qs(url.query)
    return 200, "text/html; charset=UTF-8", page(q.get("q1", [""])[0], q.get("q2", [""])[0])
