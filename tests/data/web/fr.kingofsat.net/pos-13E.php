<!DOCTYPE html>
<html><head><meta charset="utf-8"><title>Hot Bird 13B/13C/13E (13.0&deg;E) - KingOfSat</title></head>
<body>
<h1>Hot Bird 13B/13C/13E - 13.0&deg;E</h1>
<table class="frq"><tr><td class="pos">13.0&deg;E</td><td class="sat">Hot Bird 13C</td><td class="bld">10992</td><td class="bld">V</td><td class="sys">DVB-S</td><td class="beam">Europe</td><td class="std">DVB-S</td><td class="mod">QPSK</td><td class="bld">27500 2/3</td><td class="bq">Rai</td><td class="nid">NID:318</td><td class="tid">TID:5000</td></tr></table>
<table class="fl">
<tr class="tv"><td class="n">1</td><td class="i"><img src="tv.gif"></td><td class="ch">Rai 1</td><td class="c">Italy</td><td class="g">General</td><td class="p">Rai</td><td class="cr">Clear</td><td class="s">3401</td><td class="v">512</td><td class="a">650 ita<br>651 eng</td><td class="pmt">258</td><td class="pcr">512</td><td class="t">TXT</td><td class="d">2024-01-10</td></tr>
<tr class="r"><td class="n">2</td><td class="i"><img src="radio.gif"></td><td class="ch">Rai Radio 1</td><td class="p">Rai</td><td class="cr">Clear</td><td class="s">3412</td><td class="v"></td><td class="a">7001 ita</td><td class="pmt">7000</td><td class="pcr">7001</td><td class="t"></td><td class="d">2024-01-10</td></tr>
<tr class="d"><td class="n">3</td><td class="i"><img src="data.gif"></td><td class="ch">Rai Dati</td><td class="p">Rai</td><td class="cr">Clear</td><td class="s">3499</td><td class="x"></td><td class="pmt">7100</td><td class="pcr">8190</td><td class="t"></td><td class="d">2024-01-10</td></tr>
</table>
<table class="frq"><tr><td class="pos">13.0&deg;E</td><td class="sat">Hot Bird 13E</td><td class="bld">11034.5</td><td class="bld">V</td><td class="sys">DVB-S2</td><td class="beam">Europe</td><td class="std">DVB-S2</td><td class="mod">8PSK</td><td class="bld">27500 3/4</td><td class="bq">Rai HD</td><td class="nid">NID:318</td><td class="tid">TID:5200</td></tr></table>
<table class="fl">
<tr class="tv"><td class="n">1</td><td class="i"><img src="tv.gif"></td><td class="ch">Rai 4 HD</td><td class="c">Italy</td><td class="g">Movies</td><td class="p">Rai</td><td class="cr">Clear</td><td class="s">12003</td><td class="v"><a title="High definition">5200</a></td><td class="a">5201 ita<br>5202<a title="AC3 (Dolby Digital 5.1)"><img src="ac3.gif"></a> eng</td><td class="pmt">5210</td><td class="pcr">5200</td><td class="t"></td><td class="d">2024-01-10</td></tr>
<tr class="tv"><td class="n">2</td><td class="i"><img src="tv.gif"></td><td class="ch">Sky Cinema Uno</td><td class="c">Italy</td><td class="g">Movies</td><td class="p">Sky Italia</td><td class="cr">NDS Videoguard</td><td class="s">12004</td><td class="v">5300</td><td class="a">5301<br>5302</td><td class="pmt">5310</td><td class="pcr">5300</td><td class="t"></td><td class="d">2024-01-10</td></tr>
</table>
</body></html>
