"""Stand-in for the astrology site's daily horoscope pages
(shine.yahoo.com/astrology/<sign>/daily-extended/<yyyyMMdd>), read by the Horoscope plugin.
Each page is written for the sign and the date in its address, from this module's own small
table of signs (element, ruling planet, dates) and phrases, picked by a generator seeded with
the sign and the date, so a sign's reading changes from day to day but is the same on every
request for that day. The reading sits in <div class="astro-tab-body">, after the page's other
blocks. An unknown sign, or a date that is not a real yyyyMMdd date, gets a 404 page."""
import datetime, random
from html import escape

HOSTS = ["shine.yahoo.com"]

SIGNS = {
    "aries": ("Fire", "Mars", "March 21 - April 19"), "taurus": ("Earth", "Venus", "April 20 - May 20"),
    "gemini": ("Air", "Mercury", "May 21 - June 20"), "cancer": ("Water", "the Moon", "June 21 - July 22"),
    "leo": ("Fire", "the Sun", "July 23 - August 22"), "virgo": ("Earth", "Mercury", "August 23 - September 22"),
    "libra": ("Air", "Venus", "September 23 - October 22"), "scorpio": ("Water", "Pluto", "October 23 - November 21"),
    "sagittarius": ("Fire", "Jupiter", "November 22 - December 21"),
    "capricorn": ("Earth", "Saturn", "December 22 - January 19"),
    "aquarius": ("Air", "Uranus", "January 20 - February 18"), "pisces": ("Water", "Neptune", "February 19 - March 20"),
}
MOVES = ["moves into a friendly angle with", "steps away from", "lines up with", "squares up to", "warms to"]
PLANETS = ["the Sun", "the Moon", "Mercury", "Venus", "Mars", "Jupiter", "Saturn"]
ELEMENT = {
    "Fire": "Your energy runs high and you are ready to start something new",
    "Earth": "You want solid ground under your feet before you decide anything",
    "Air": "Ideas come quickly and conversation flows easily",
    "Water": "Your feelings are close to the surface and your instincts are sharp",
}
AREAS = ["at work", "with money", "at home", "in love", "with friends", "in your plans for travel"]
ADVICE = ["Take the first step yourself rather than waiting to be asked.",
          "Listen more than you speak and you will learn what you need.",
          "A small act of kindness will come back to you twice over.",
          "Put off the big purchase until the picture is clearer.",
          "Say yes to the invitation that surprises you.",
          "Finish what is already on your desk before you take on more.",
          "An old friend has news worth hearing, so pick up the phone."]
MOODS = ["bright", "steady", "busy", "quiet", "lively", "thoughtful"]


def page(status, title, body):
    return status, "text/html; charset=UTF-8", (
        '<html><head><meta http-equiv="Content-Type" content="text/html; charset=UTF-8">'
        "<title>%s</title></head><body>\n%s\n</body></html>\n" % (escape(title), body))


def handle(url):
    parts = [p for p in url.path.split("/") if p]
    if len(parts) != 4 or parts[0] != "astrology" or parts[2] != "daily-extended" or parts[1] not in SIGNS:
        return page(404, "Page not found", "<h1>Sorry, we could not find that page.</h1>")
    try:
        day = datetime.datetime.strptime(parts[3], "%Y%m%d").date()
    except ValueError:
        return page(404, "Page not found", "<h1>Sorry, we could not find that page.</h1>")
    name = parts[1].capitalize()
    element, ruler, dates = SIGNS[parts[1]]
    rnd = random.Random("%s/%s" % (parts[1], day.isoformat()))
    other = rnd.choice([p for p in PLANETS if p != ruler])
    text = ("%s: %s %s %s today, and the mood %s is %s. %s. %s Lucky number: %d." % (
        day.strftime("%A, %B %d, %Y").replace(" 0", " "), ruler[0].upper() + ruler[1:], rnd.choice(MOVES), other,
        rnd.choice(AREAS), rnd.choice(MOODS), ELEMENT[element], rnd.choice(ADVICE), rnd.randint(1, 49)))
    body = ('<div class="astro-nav"><a href="/astrology/%s/daily-overview/">Overview</a> | Extended</div>\n'
            '<div class="astro-sign"><h2>%s</h2><span>%s</span></div>\n'
            '<div class="astro-tab-body">\n\t%s\n</div>\n'
            '<div class="astro-footer">More for %s</div>' % (parts[1], name, dates, escape(text), name))
    return page(200, "%s Daily Horoscope" % name, body)
