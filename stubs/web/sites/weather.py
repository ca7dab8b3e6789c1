"""Stand-in for the weather site's XML feed (xml.weather.com/weather/local/<location code>), read by
the Weather Channel plugin. The answer is built from the location code and the request's
parameters (cc current conditions, dayf days of forecast, ut/ud/us/up units) with this module's
own small table of places: sunrise and sunset are worked out from each place's latitude,
longitude and time zone, temperatures from its climate and the season, and the day-to-day
weather from a generator seeded by the place and the date. An unknown code gets the site's error
document ("Invalid location provided.")."""
import datetime, math, random
from urllib.parse import parse_qs
from xml.sax.saxutils import escape

HOSTS = ["xml.weather.com"]

# code: (display name, latitude, longitude, UTC offset in hours, yearly mean temperature in C,
#        half the summer-winter swing in C, observation station)
PLACES = {
    "10001": ("New York, NY (10001)", 40.75, -73.99, -5, 13.0, 12.0, "Central Park, NY"),
    "USNY0996": ("New York, NY", 40.71, -74.01, -5, 13.0, 12.0, "Central Park, NY"),
    "90210": ("Beverly Hills, CA (90210)", 34.09, -118.41, -8, 18.5, 5.0, "Santa Monica, CA"),
    "60601": ("Chicago, IL (60601)", 41.89, -87.62, -6, 10.5, 14.0, "Chicago Midway, IL"),
    "USIL0225": ("Chicago, IL", 41.88, -87.63, -6, 10.5, 14.0, "Chicago Midway, IL"),
    "98101": ("Seattle, WA (98101)", 47.61, -122.33, -8, 11.5, 7.5, "Seattle, WA"),
    "33101": ("Miami, FL (33101)", 25.78, -80.19, -5, 25.0, 3.5, "Miami International, FL"),
    "80202": ("Denver, CO (80202)", 39.75, -104.99, -7, 10.0, 12.0, "Denver, CO"),
    "UKXX0085": ("London, United Kingdom", 51.51, -0.13, 0, 11.5, 7.0, "London Heathrow, United Kingdom"),
    "FRXX0076": ("Paris, France", 48.86, 2.35, 1, 12.5, 8.0, "Paris-Orly, France"),
    "ASXX0112": ("Sydney, Australia", -33.87, 151.21, 10, 18.0, -5.0, "Sydney Airport, Australia"),
}
SKIES = ["Sunny", "Mostly Sunny", "Partly Cloudy", "Mostly Cloudy", "Cloudy", "Showers", "Rain",
         "T-Storms", "Fog", "Snow Showers"]
NIGHTS = ["Clear", "Mostly Clear", "Partly Cloudy", "Mostly Cloudy", "Cloudy"]
WIND_DIRS = ["N", "NNE", "NE", "ENE", "E", "ESE", "SE", "SSE", "S", "SSW", "SW", "WSW", "W", "WNW", "NW", "NNW"]


def clock(t):
    return t.strftime("%I:%M %p").lstrip("0")


def sun(place, day):
    """Sunrise and sunset (local clock) from the place's position and the day of the year."""
    lat, lon, zone = place[1], place[2], place[3]
    n = day.timetuple().tm_yday
    decl = math.radians(23.44) * math.sin(2 * math.pi * (284 + n) / 365.0)
    cosh = -math.tan(math.radians(lat)) * math.tan(decl)
    half = math.degrees(math.acos(max(-1.0, min(1.0, cosh)))) / 15.0
    noon = 12.0 - lon / 15.0 + zone
    start = datetime.datetime.combine(day, datetime.time())
    return (clock(start + datetime.timedelta(hours=noon - half)),
            clock(start + datetime.timedelta(hours=noon + half)))


def weather_of(code, place, day, metric):
    """One day's weather: high and low from the season, the rest drawn from a generator seeded
    by the place and the date, so the same day always gives the same weather."""
    rnd = random.Random("%s/%s" % (code, day.isoformat()))
    season = math.cos(2 * math.pi * (day.timetuple().tm_yday - 200) / 365.0)
    mean = place[4] + place[5] * season + rnd.uniform(-4, 4)
    hi, low = mean + rnd.uniform(3, 7), mean - rnd.uniform(3, 7)
    sky = SKIES[rnd.randrange(len(SKIES) - (0 if mean < 2 else 1))]
    wet = sky in ("Showers", "Rain", "T-Storms", "Snow Showers")
    w = {"hi": hi, "low": low, "sky": sky, "night": NIGHTS[rnd.randrange(len(NIGHTS))],
         "ppcp": rnd.randrange(40, 90, 10) if wet else rnd.randrange(0, 30, 10),
         "hmid": rnd.randrange(35, 95), "wind": rnd.randrange(2, 25), "dir": rnd.randrange(0, 360, 10),
         "bar": rnd.uniform(29.6, 30.4)}
    if not metric:
        w["hi"], w["low"] = w["hi"] * 9 / 5 + 32, w["low"] * 9 / 5 + 32
    return w


def speed(mph, metric):
    return str(round(mph * 1.609)) if metric else str(mph)


def part(p, sky, w, metric, hmid_shift):
    icons = SKIES if p == "d" else NIGHTS
    return ('<part p="%s"><icon>%d</icon><t>%s</t><wind><s>%s</s><gust>N/A</gust><d>%d</d><t>%s</t></wind>'
            '<bt>%s</bt><ppcp>%d</ppcp><hmid>%d</hmid></part>'
            % (p, icons.index(sky) + (0 if p == "d" else 27), sky, speed(w["wind"], metric), w["dir"], WIND_DIRS[w["dir"] * 16 // 360], sky,
               w["ppcp"], min(100, w["hmid"] + hmid_shift)))


def handle(url):
    code = url.path.rstrip("/").split("/")[-1].upper()
    q = {k: v[0] for k, v in parse_qs(url.query).items()}
    place = PLACES.get(code)
    if place is None:
        return 200, "text/xml", ('<?xml version="1.0" encoding="ISO-8859-1"?>\n<error>\n'
                                 '  <err type="0">Invalid location provided.</err>\n</error>\n')
    metric_t = q.get("ut", "F").upper() == "C"
    metric_s = q.get("us", "m").lower() == "k"
    metric_p = q.get("up", "i").lower() == "m"
    days = max(0, min(10, int(q.get("dayf", "0") or 0)))
    now = datetime.datetime.utcnow() + datetime.timedelta(hours=place[3])
    today = now.date()
    sunr, suns = sun(place, today)
    out = ['<?xml version="1.0" encoding="ISO-8859-1"?>', '<weather ver="2.0">',
           "<head><locale>en_US</locale><form>MEDIUM</form><ut>%s</ut><ud>%s</ud><us>%s</us><up>%s</up><ur>%s</ur></head>"
           % ("C" if metric_t else "F", "km" if q.get("ud", "m").lower() == "k" else "mi",
              "km/h" if metric_s else "mph", "mb" if metric_p else "in", "mm" if metric_p else "in"),
           '<loc id="%s"><dnam>%s</dnam><tm>%s</tm><lat>%.2f</lat><lon>%.2f</lon><sunr>%s</sunr><suns>%s</suns><zone>%d</zone></loc>'
           % (code, escape(place[0]), clock(now), place[1], place[2], sunr, suns, place[3])]
    lsup = now.strftime("%m/%d/%y ") + clock(now.replace(minute=now.minute // 30 * 30)) + " Local Time"
    if "cc" in q:
        w = weather_of(code, place, today, metric_t)
        tmp = round((w["hi"] + w["low"]) / 2)
        bar = "%.1f" % (w["bar"] * 33.864) if metric_p else "%.2f" % w["bar"]
        out.append("<cc><lsup>%s</lsup><obst>%s</obst><tmp>%d</tmp><flik>%d</flik><t>%s</t><icon>%d</icon>"
                   "<bar><r>%s</r><d>%s</d></bar><wind><s>%s</s><gust>N/A</gust><d>%d</d><t>%s</t></wind>"
                   "<hmid>%d</hmid></cc>"
                   % (lsup, escape(place[6]), tmp, tmp - w["wind"] // 5, w["sky"], SKIES.index(w["sky"]), bar,
                      "rising" if w["bar"] > 30 else "falling", speed(w["wind"], metric_s), w["dir"],
                      WIND_DIRS[w["dir"] * 16 // 360], w["hmid"]))
    if days:
        out.append("<dayf><lsup>%s</lsup>" % lsup)
        for d in range(days):
            day = today + datetime.timedelta(days=d)
            w = weather_of(code, place, day, metric_t)
            sr, ss = sun(place, day)
            out.append('<day d="%d" t="%s" dt="%s"><hi>%d</hi><low>%d</low><sunr>%s</sunr><suns>%s</suns>%s%s</day>'
                       % (d, day.strftime("%A"), day.strftime("%b %d").replace(" 0", " "), round(w["hi"]), round(w["low"]),
                          sr, ss, part("d", w["sky"], w, metric_s, 0), part("n", w["night"], w, metric_s, 15)))
        out.append("</dayf>")
    out.append("</weather>")
    return 200, "text/xml", "\n".join(out) + "\n"
