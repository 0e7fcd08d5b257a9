#!/usr/bin/env bash
# Builds the program, the SQL Server stand-in and the tests, starts MariaDB, the stand-in and Xvfb,
# runs every test under mono and stops what it started. Arguments select tests (Module or Module.Test).
# Ports and display: WPLATA_MARIADB_PORT (3306), WPLATA_TDS_PORT (1433), WPLATA_DISPLAY (:97).
set -euo pipefail
cd "$(dirname "$0")/.."
koren=$PWD
dotnet build -nologo -v q stubs/SqlServer/SqlServer.vbproj
dotnet build -nologo -v q tests/wPlata5.Tests.vbproj
export WPLATA_DATA="${WPLATA_DATA:-$PWD/run/mariadb-test}" MONO_IOMAP=all
# The regional format users run (mdiPrv.ProveriRegSettings): dd/MM/yyyy, HH:mm:ss, "." and ",".
export LANG=en_GB.UTF-8
export WPLATA_MARIADB_PORT="${WPLATA_MARIADB_PORT:-3306}" WPLATA_TDS_PORT="${WPLATA_TDS_PORT:-1433}"
export WPLATA_MARIADB="Server=127.0.0.1;Port=$WPLATA_MARIADB_PORT"
export WPLATA_PRINT_DIR="$PWD/run/print" WPLATA_OFFICE_DIR="$PWD/run/office" DISPLAY="${WPLATA_DISPLAY:-:97}"
# The printer of the payment orders (Pret.xml: Virmani) is a CUPS PDF printer.
pgrep -x cupsd > /dev/null || cupsd
for i in 1 2 3 4 5; do lpstat -r > /dev/null 2>&1 && break; sleep 1; done
lpstat -p Virmani > /dev/null 2>&1 || lpadmin -p Virmani -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
# The employee labels (a-pregrabotnik) print to a CUPS PDF printer too.
lpstat -p Etiketi > /dev/null 2>&1 || lpadmin -p Etiketi -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
rm -rf "$WPLATA_DATA"  # a fresh database for every run
db/server.sh start
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe > run/sqlserver.log 2>&1 &
tds=$!
Xvfb "$DISPLAY" -screen 0 1280x1024x24 -nolisten tcp > /dev/null 2>&1 &
xvfb=$!
trap 'kill $tds $xvfb 2>/dev/null; "$koren"/db/server.sh stop' EXIT
sleep 2
exe=$PWD/tests/bin/Debug/net48
# Drive-letter folders the program writes to (README): under MONO_IOMAP, C:\X\f opens <current folder>/C:/X/f,
# while Directory.Exists/CreateDirectory take "C:\X" as one name; so each folder is made and that name links to it.
for p in FileTrezor GodOdmori Potvrdi Plata Plata/Isplati Plata/PDDGI Plata/Zadrski trgstori ib/plata/Etiketi; do
  mkdir -p "$exe/C:/$p" && rm -rf "$exe/C:\\${p//\//\\}" && ln -s "C:/$p" "$exe/C:\\${p//\//\\}"
done
# File.Exists takes the label template's path (PodgRabotnik.PatekaXML) as one name too.
ln -sf C:/ib/plata/Etiketi/Rab.xml "$exe/C:\\ib\\plata\\Etiketi\\Rab.xml"
cd "$exe" && mono wPlata5.Tests.exe "$@"
