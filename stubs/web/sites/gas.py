"""Stand-in for the fuel price site the Gas Prices plugin reads:
http://www.fuelmeup.com/go.php?zipcode=<zip>&radius=<miles>&product=<code>. The page is built
from the zip code, radius and product code with this module's own small table of places and
stations: each station's price comes from the place's price level, the fuel's step over regular
and the station's own margin, and only stations within the radius are listed. Results are a
table of class "infobox" (a header row, then one row per station: name in <strong>, brand in
<span>, address link "street<br>city, state zip", price link), closed by a note row. A zip code
with no stations gets a page saying so (no table); a zip code that is not five digits, or an
unknown product, gets HTTP 400, as the site's script refuses it."""
from urllib.parse import parse_qs
from xml.sax.saxutils import escape

HOSTS = ["www.fuelmeup.com", "fuelmeup.com"]

# product code: (fuel name, cents over regular)
PRODUCTS = {"3": ("Regular", 0), "4": ("Mid-Grade", 20), "5": ("Premium", 38), "6": ("Diesel", 42)}

# zip: (city, state, regular price level in cents, [(station, brand, street, miles away, margin in cents)])
PLACES = {
    "10001": ("New York", "NY", 359, [
        ("Chelsea Fuel", "Mobil", "454 W 23rd St", 0.6, 12),
        ("Midtown Gas", "Shell", "505 10th Ave", 1.2, 4),
        ("Hudson Service", "BP", "63 Bank St", 2.0, -3),
        ("Jersey Line Fuel", "Sunoco", "1 Riverside Rd", 24.0, -15),
    ]),
    "60601": ("Chicago", "IL", 372, [
        ("Loop Express", "BP", "201 N Wells St", 0.4, 9),
        ("Lakeshore Gas", "Citgo", "1 E Randolph St", 0.8, 0),
        ("West Side Fuel", "Marathon", "1640 W Madison St", 3.1, -6),
    ]),
    "90210": ("Beverly Hills", "CA", 459, [
        ("Canyon Station", "Chevron", "9988 Wilshire Blvd", 0.5, 25),
        ("Sunset Fuel", "76", "9001 Sunset Blvd", 1.9, 7),
        ("Olympic Gas", "Arco", "10690 W Olympic Blvd", 2.6, -11),
    ]),
}


def cents(c):
    return f"{c / 100:.2f}"


def page(zipcode, radius, product):
    fuel, step = PRODUCTS[product]
    place = PLACES.get(zipcode)
    stations = [s for s in place[3] if s[3] <= radius] if place else []
    if not stations:
        return f"""<html><head><title>Fuel prices near {zipcode}</title></head>
<body><h2>Fuel prices near {zipcode}</h2>
<p>Sorry, no stations have reported {fuel.lower()} prices within {radius:g} miles of {zipcode}.</p>
</body></html>
"""
    city, state, level = place[0], place[1], place[2]
    rows = []
    for name, brand, street, miles, margin in stations:
        price = cents(level + step + margin)
        where = escape(f"{street} {city} {state}").replace(" ", "+")
        rows.append(f"""<tr>
<td class="station"><strong>{escape(name)}</strong><br><span class="brand">{escape(brand)}</span></td>
<td><A href="map.php?q={where}">{escape(street)}<br>{escape(city)}, {state} {zipcode}</A> ({miles:g} mi)</td>
<td class="price"><a href="report.php?zipcode={zipcode}&amp;product={product}">{price}</a></td>
</tr>""")
    return f"""<html><head><title>Fuel prices near {zipcode}</title></head>
<body><h2>{fuel} prices within {radius:g} miles of {escape(city)}, {state} {zipcode}</h2>
<table class="infobox" cellpadding="3">
<tr><th>Station</th><th>Address</th><th>{fuel}</th></tr>
{chr(10).join(rows)}
<tr><td colspan="3">Prices as reported by drivers.</td></tr>
</table>
<p><a href="go.php?zipcode={zipcode}&amp;radius={radius * 2:g}&amp;product={product}">Search a wider area</a></p>
</body></html>
"""


def handle(url):
    q = parse_qs(url.query)
    zipcode = q.get("zipcode", [""])[0]
    product = q.get("product", ["3"])[0]
    if url.path != "/go.php":
        return 404, "text/html", "<html><body>Not Found</body></html>"
    if not (len(zipcode) == 5 and zipcode.isdigit()) or product not in PRODUCTS:
        return 400, "text/html", "<html><body>Bad request: a five digit zip code and a fuel product are needed.</body></html>"
    radius = float(q.get("radius", ["10"])[0])
    return 200, "text/html; charset=UTF-8", page(zipcode, radius, product)
