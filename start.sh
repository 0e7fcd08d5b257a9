#!/usr/bin/env bash
# Starts MariaDB (own data folder) and the SQL Server stand-in on 127.0.0.1, then the program signed
# in against them; stops both when the program ends. Extra arguments go to the program (e.g. U=admin).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build -nologo -v q stubs/SqlServer/SqlServer.vbproj
dotnet build -nologo -v q src/wPlata5.vbproj
export MONO_IOMAP=all
# The regional format users run (mdiPrv.ProveriRegSettings): dd/MM/yyyy, HH:mm:ss, "." and ",".
export LANG=en_GB.UTF-8
# The printer of the payment orders (Pret.xml: Virmani) is a CUPS PDF printer.
pgrep -x cupsd > /dev/null || cupsd
for i in 1 2 3 4 5; do lpstat -r > /dev/null 2>&1 && break; sleep 1; done
lpstat -p Virmani > /dev/null 2>&1 || lpadmin -p Virmani -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
# The employee labels (a-pregrabotnik) print to a CUPS PDF printer too.
lpstat -p Etiketi > /dev/null 2>&1 || lpadmin -p Etiketi -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
db/server.sh start
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe > run/sqlserver.log 2>&1 &
tds=$!
trap 'kill $tds 2>/dev/null; db/server.sh stop' EXIT
sleep 1
exe=$PWD/src/bin/Debug/net48
# Drive-letter folders the program writes to (README): under MONO_IOMAP, C:\X\f opens <current folder>/C:/X/f,
# while Directory.Exists/CreateDirectory take "C:\X" as one name; so each folder is made and that name links to it.
for p in FileTrezor GodOdmori Potvrdi Plata Plata/Isplati Plata/PDDGI Plata/Zadrski trgstori ib/plata/Etiketi; do
  mkdir -p "$exe/C:/$p" && rm -rf "$exe/C:\\${p//\//\\}" && ln -s "C:/$p" "$exe/C:\\${p//\//\\}"
done
# File.Exists takes the label template's path (PodgRabotnik.PatekaXML) as one name too.
ln -sf C:/ib/plata/Etiketi/Rab.xml "$exe/C:\\ib\\plata\\Etiketi\\Rab.xml"
# The program runs in its own folder, as on Windows: its C:\ folders (with the Word templates) are there.
(cd "$exe" && mono wPlata5.exe S=127.0.0.1 DS=127.0.0.1 A="$exe/" "$@")
