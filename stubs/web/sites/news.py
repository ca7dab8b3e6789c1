"""Stand-in for the news sites whose RSS feeds the RSS News plugin suggests (its embedded
Suggestions.xml) and reads: each feed (http://<host>/rss/<section>.xml, RSS 2.0 with title,
link, description, pubDate and sometimes author per item) and each story page its items link to
(http://<host>/stories/<section>/<n>.html, an HTML page whose <body> holds the headline and the
story's paragraphs). Feeds and stories are built from the path (host, section, story number,
optional ?count=N items) and this module's own small table of papers, sections and topics; the
dates follow from the story number, so the same request gives the same stories. An unknown host
section or story answers 404, like a site would."""
import datetime
from urllib.parse import parse_qs
from xml.sax.saxutils import escape

# host: (paper name, {section: (section title, [(subject, happening, detail)], [reporters])})
PAPERS = {
    "rss.worldwire.example.com": ("World Wire", {
        "world": ("World", [
            ("Coastal nations", "agree on fishing quotas", "after three days of talks in Lisbon"),
            ("River treaty talks", "resume in Geneva", "with both delegations hopeful of a deal"),
            ("Aid convoy", "reaches mountain villages", "cut off by snow since the weekend"),
            ("Election count", "goes into a second day", "as turnout breaks the old record"),
            ("Rail link", "opens between the two capitals", "cutting the journey to four hours"),
        ], ["Anna Berg", "Tomas O'Brien"]),
        "business": ("Business", [
            ("Chip maker", "lifts its forecast", "on strong demand for small devices"),
            ("Central bank", "holds rates steady", "citing slower price rises"),
            ("Airline", "orders forty new jets", "to replace its ageing fleet"),
            ("Coffee prices", "fall to a two-year low", "after a record harvest"),
        ], ["Li Wei", "Maria Santos"]),
    }),
    "feeds.techpulse.example.com": ("Tech Pulse", {
        "gadgets": ("Gadgets", [
            ("Pocket music player", "gets a colour screen", "and twice the battery life"),
            ("Wireless earbuds", "learn to cancel noise", "at a lower price"),
            ("E-reader", "adds a warm light", "for reading at night"),
        ], ["Sam Keller"]),
        "software": ("Software", [
            ("Open source office suite", "reaches version 5", "with a faster spreadsheet"),
            ("Browser update", "blocks pop-up video", "by default"),
            ("Music library app", "syncs podcasts", "over the home network"),
        ], []),
    }),
    "rss.sportsdesk.example.com": ("Sports Desk", {
        "football": ("Football", [
            ("City", "win the derby 2-1", "with a late header"),
            ("League leaders", "drop points at home", "for the first time this season"),
            ("Veteran striker", "signs a one-year deal", "to stay at the club"),
        ], ["Joe Marsh"]),
        "tennis": ("Tennis", [
            ("Top seed", "reaches the final", "without dropping a set"),
            ("Teenager", "stuns the champion", "in the second round"),
        ], []),
    }),
}
FIRST_DAY = datetime.datetime(2024, 5, 6, 7, 30)


def story(host, section, n):
    """The n-th story (0-based) of a section: headline, reporter, date, summary, paragraphs."""
    paper, sections = PAPERS[host]
    title, topics, reporters = sections[section]
    subject, happening, detail = topics[n % len(topics)]
    edition = n // len(topics)
    headline = f"{subject} {happening}" + (f" ({edition + 1})" if edition else "")
    reporter = reporters[n % len(reporters)] if reporters else None
    date = FIRST_DAY + datetime.timedelta(hours=5 * n)
    summary = f"{subject} {happening} {detail}."
    paragraphs = [summary,
                  f"{paper} {title.lower()} desk: the story is number {n + 1} of the section today.",
                  f"More on {subject.lower()} will follow as it happens."]
    return headline, reporter, date, summary, paragraphs


def feed(host, section, count):
    paper, sections = PAPERS[host]
    title = sections[section][0]
    items = []
    for n in range(count):
        headline, reporter, date, summary, _ = story(host, section, n)
        author = f"\n      <author>{escape(reporter)}</author>" if reporter else ""
        items.append(f"""    <item>
      <title>{escape(headline)}</title>
      <link>http://{host}/stories/{section}/{n + 1}.html</link>
      <description>{escape(summary)}</description>{author}
      <pubDate>{date.strftime('%a, %d %b %Y %H:%M:%S')} GMT</pubDate>
    </item>""")
    return f"""<?xml version="1.0" encoding="utf-8"?>
<rss version="2.0">
  <channel>
    <title>{escape(paper)} - {escape(title)}</title>
    <link>http://{host}/</link>
    <description>The latest {escape(title.lower())} stories from {escape(paper)}</description>
{chr(10).join(items)}
  </channel>
</rss>
"""


def page(host, section, n):
    headline, reporter, date, _, paragraphs = story(host, section, n)
    by = f"<p class=\"byline\">By {escape(reporter)}</p>\n" if reporter else ""
    body = "\n".join(f"<p>{escape(p)}</p>" for p in paragraphs)
    return f"""<html>
<head><title>{escape(headline)} - {escape(PAPERS[host][0])}</title></head>
<body>
<div class="nav"><a href="/">{escape(PAPERS[host][0])}</a></div>
<h1>{escape(headline)}</h1>
{by}<p class="date">{date.strftime('%d %B %Y %H:%M')}</p>
{body}
</body>
</html>
"""


def handle(url):
    host = (url.hostname or "").lower()
    sections = PAPERS[host][1]
    parts = [p for p in url.path.split("/") if p]
    if len(parts) == 2 and parts[0] == "rss" and parts[1].endswith(".xml") and parts[1][:-4] in sections:
        count = int(parse_qs(url.query).get("count", ["8"])[0])
        return 200, "application/rss+xml; charset=utf-8", feed(host, parts[1][:-4], count)
    if len(parts) == 3 and parts[0] == "stories" and parts[1] in sections and parts[2].endswith(".html") \
            and parts[2][:-5].isdigit() and int(parts[2][:-5]) >= 1:
        return 200, "text/html; charset=utf-8", page(host, parts[1], int(parts[2][:-5]) - 1)
    return 404, "text/html", "<html><body><h1>404 Not Found</h1></body></html>"


HOSTS = list(PAPERS)
