#!/bin/bash
# Makes the program's data files (SQLite, standing in for the Jet/Access files) in the output
# folder given as $1 from the SQL text beside this script, with Debian's sqlite3. A file that
# already exists is left alone, so the user's data survives a rebuild.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
out="${1:?usage: make_data.sh <output folder>}"
command -v sqlite3 >/dev/null || { echo "make_data.sh: sqlite3 is missing (apt-get install sqlite3)" >&2; exit 1; }
mkdir -p "$out/Data" "$out/BackUp" "$out/TEMP" "$out/Temp" "$out/Report"
mk() { # make <file> <sql>...
    local f="$out/$1"; shift
    [ -e "$f" ] && return 0
    cat "${@/#/$here/}" | sqlite3 "$f.tmp" && mv "$f.tmp" "$f"
}
mk DataBase.Mdb database.sql
mk Data.dat schema.sql list.sql
mk POS.dat schema.sql pos.sql
mk Document.dat document.sql
mk Backup.dat schema.sql backup.sql
mk Report/Report.mdb report.sql
[ -e "$out/Temp/Temp.mdb" ] || sqlite3 "$out/Temp/Temp.mdb" "PRAGMA user_version = 1;"
