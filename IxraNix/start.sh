#!/bin/sh
# Starts IxraNix on its shipped data (IxraNix/data).
# Makes the runtime folder data/run where missing: the main and accounting bases (SQLite files that the
# DAO stand-in opens as the .mdb files) from schema-main.sql, data-main.sql and schema-compta.sql, copies
# of the ini files (the program writes into them), and the document folders the user ini names.
# Then runs the program in that folder, the ini paths being relative to it, with the user ini as its
# argument; under Xvfb when no display is set.
#   IxraNix/start.sh            (IXRANIX_RUN=<folder> for another runtime folder)
set -e
ici=$(cd "$(dirname "$0")" && pwd)
data="$ici/data"
run="${IXRANIX_RUN:-$data/run}"
exe="$ici/src/bin/Debug/net48/IxraNix.exe"

if [ ! -f "$exe" ]; then
  echo "start.sh: $exe is missing; build it first (dotnet build IxraNix.sln)" >&2
  exit 1
fi
if ! command -v sqlite3 >/dev/null 2>&1; then
  apt-get install -y sqlite3 >/dev/null
fi

mkdir -p "$run"
# base <file> <sql files...>: the base is made in a temporary file and put in place only when complete.
base() {
  fichier="$run/$1"
  shift
  if [ ! -f "$fichier" ]; then
    rm -f "$fichier.tmp"
    for sql in "$@"; do
      sqlite3 -bail "$fichier.tmp" < "$data/$sql"
    done
    mv "$fichier.tmp" "$fichier"
  fi
}
base ixranix.mdb schema-main.sql data-main.sql
base ixranixc.mdb schema-compta.sql
# The LOINC base the biology screens read beside the program (loincFR.mdb): its tables, empty.
[ -f "$(dirname "$exe")/loincFR.mdb" ] || sqlite3 -bail "$(dirname "$exe")/loincFR.mdb" < "$data/schema-loinc.sql"
# The reference folders a new user (Options, users) is made from: templates and an empty accounting base.
mkdir -p "$run/ref/bd" "$run/ref/modele"
base ref/bd/ixranixc.mdb schema-compta.sql

for f in ixranix.ini fisimuse.ini fhprim.ini toolbar/toolbar.ini; do
  if [ ! -f "$run/$f" ]; then
    mkdir -p "$(dirname "$run/$f")"
    cp "$data/$f" "$run/$f"
  fi
done
mkdir -p "$run/courrier" "$run/cro" "$run/certif" "$run/modele" "$run/corres"
# The communication program's base (fhprim.ini [database] chemin) and folders: general.rep, and the drop folder.
base kermed.mdb schema-kermed.sql data-kermed.sql
mkdir -p "$run/hprim/recus" "$run/hprim/depot"

# The card reader stand-in (stubs/fisisv32): the cards in its readers are the files of <run>/cartes, copied from
# stubs/cartes where missing (delete one to take that card out); the fisisv32.ini the DMP start looks for; the
# test CPS card's certificates in Mono's store.
if [ ! -d "$run/cartes" ]; then
  mkdir -p "$run/cartes"
  cp "$ici/../stubs/cartes/"*.txt "$run/cartes/"
fi
export FISISV32_CARTES="$run/cartes"
vs="${XDG_DATA_HOME:-$HOME/.local/share}/Virtualstore/windows"
if [ ! -f "$vs/fisisv32.ini" ]; then
  mkdir -p "$vs"
  echo "; ini of the card reader library (stand-in: stubs/fisisv32), whose presence the DMP start checks" > "$vs/fisisv32.ini"
fi
sh "$ici/../stubs/cartes/certificats-cps.sh"

# Printing: CUPS with its PDF printer (cups-pdf), installed where missing, started, and made the default
# printer; each page printed lands as a PDF file in ~/PDF of the user who prints (cups-pdf's "Out").
if ! command -v cupsd >/dev/null 2>&1 || [ ! -e /usr/lib/cups/backend/cups-pdf ] || ! command -v pdftotext >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y cups cups-pdf poppler-utils >/dev/null
fi
LC_ALL=C lpstat -r 2>/dev/null | grep -q "is running" || cupsd
for i in 1 2 3 4 5 6 7 8 9 10; do LC_ALL=C lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpadmin -d PDF

# The program reads and writes dates and numbers in French (dd/MM/yyyy): the French locale, made where missing.
if ! locale -a 2>/dev/null | grep -qi '^fr_FR\.utf-\?8$'; then
  command -v localedef >/dev/null 2>&1 && [ -d /usr/share/i18n/locales ] || apt-get install -y locales >/dev/null
  localedef -i fr_FR -f UTF-8 fr_FR.UTF-8
fi
export LANG=fr_FR.UTF-8

# The stand-in teleservices server (stubs/teleservices: INSi, ePrescription, health directory) on 127.0.0.1:8091,
# the port the user ini names; its ePrescriptions are kept in the run folder. Stopped when the program ends.
serveur="$ici/../stubs/teleservices/bin/Debug/net48/ServeurTeleservices.exe"
mono "$serveur" 8091 "$(dirname "$serveur")/donnees.txt" "$run/eprescriptions.xml" >"$run/serveur-teleservices.log" 2>&1 &
serveurs="$serveurs $!"
# DMP: the local DMP base ([DMP] mdb, an empty SQLite file to which the program adds its tables) and the stand-in DMP server (stubs/ServeurDMP) on 127.0.0.1:8092, which the
# program's app.config names; its store is <run>/dmp-serveur, its log <run>/dmp-serveur.log; stopped with the program.
[ -f "$run/dmp.mdb" ] || : > "$run/dmp.mdb"
serveurdmp="$ici/../stubs/ServeurDMP/bin/Debug/net48/ServeurDMP.exe"
mono "$serveurdmp" 8092 "$run/dmp-serveur" > "$run/dmp-serveur.log" 2>&1 &
serveurs="$serveurs $!"
trap 'kill $serveurs 2>/dev/null' EXIT

cd "$run"
export MONO_IOMAP=all
# The communication program's stand-in (stubs/communication) files what is dropped into hprim/depot; stopped after.
mono "$ici/../stubs/communication/bin/Debug/net48/ModuleCommunication.exe" "$run/fhprim.ini" "$run/hprim/depot" &
serveurs="$serveurs $!"
# The mail servers' stand-in (stubs/smtp, run by dotnet) on 127.0.0.1:2525 keeps each message in mails/; stopped after.
OPENSSL_CONF="$ici/../stubs/smtp/openssl.cnf" dotnet "$ici/../stubs/smtp/bin/Debug/net10.0/ServeurSmtp.dll" 2525 "$run/mails" &
serveurs="$serveurs $!"
if [ -z "$DISPLAY" ]; then
  xvfb-run -a mono "$exe" "$run/ixranix.ini"
else
  mono "$exe" "$run/ixranix.ini"
fi
