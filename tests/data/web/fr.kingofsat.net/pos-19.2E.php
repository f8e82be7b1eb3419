<!DOCTYPE html>
<html><head><meta charset="utf-8"><title>Astra 1KR/1L/1M/1N (19.2&deg;E) - KingOfSat</title></head>
<body>
<h1>Astra 1KR/1L/1M/1N - 19.2&deg;E</h1>
<table class="frq"><tr><td class="pos">19.2&deg;E</td><td class="sat">Astra 1L</td><td class="bld">11494</td><td class="bld">H</td><td class="sys">DVB-S2</td><td class="beam">Europe</td><td class="std">DVB-S2</td><td class="mod">8PSK</td><td class="bld">22000 2/3</td><td class="bq">ARD</td><td class="nid">NID:1</td><td class="tid">TID:1089</td></tr></table>
<table class="fl">
<tr class="tv"><td class="n">1</td><td class="i"><img src="tv.gif"></td><td class="ch">Das Erste HD</td><td class="c">Germany</td><td class="g">General</td><td class="p">ARD</td><td class="cr">Clear</td><td class="s">10301</td><td class="v"><a title="High definition">5101</a></td><td class="a">5102 deu<br>5103 mis</td><td class="pmt">5100</td><td class="pcr">5101</td><td class="t">TXT</td><td class="d">2024-01-10</td></tr>
</table>
</body></html>
