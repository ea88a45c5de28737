<?xml version="1.0" encoding="iso-8859-1"?>
<rss version="2.0">
<channel>
<title>Berlin-tegel Weather</title>
<link>http://www.rssweather.com/wx/de/berlin-tegel/</link>
<description>Current weather conditions for Berlin-tegel</description>
<language>en-us</language>
<pubDate>Tue, 15 Dec 2026 22:50:00 +0100</pubDate>
<item>
<title>Berlin-tegel :: Overcast, 3&#176;C</title>
<link>http://www.rssweather.com/wx/de/berlin-tegel/</link>
<description><![CDATA[
<p><img src="http://www.rssweather.com/images/overcast.png" alt="Overcast" />
<span class="sky">Overcast</span> <span class="temp">3&#176;C</span></p>
<dl>
<dt>Humidity:</dt><dd id="humidity" style="display: inline;">87%</dd>
<dt>Wind Speed:</dt><dd id="windspeed" style="display: inline;">15 KMH</dd>
<dt>Wind Direction:</dt><dd id="winddir" style="display: inline;">WSW (250&#176;)</dd>
<dt>Barometer:</dt><dd id="pressure" style="display: inline;">1012 mb</dd>
<dt>Dewpoint:</dt><dd id="dewpoint" style="display: inline;">1&#176;C</dd>
<dt>Heat Index:</dt><dd id="heatindex" style="display: inline;">3&#176;C</dd>
<dt>Windchill:</dt><dd id="windchill" style="display: inline;">-1&#176;C</dd>
<dt>Visibility:</dt><dd id="visibility" style="display: inline;">10 km</dd>
</dl>
]]></description>
</item>
</channel>
</rss>
