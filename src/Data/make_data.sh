#!/bin/bash
# Makes the program's data files (SQLite, standing in for the Jet/Access files) in the output
# folder given as $1 from the SQL text beside this script, with Debian's sqlite3. The files that
# hold the user's data (DataBase.Mdb, Document.dat) are made only when missing, so they survive a
# rebuild; the templates are made again when their SQL text is newer.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
out="${1:?usage: make_data.sh <output folder>}"
mkdir -p "$out" && out="$(cd "$out" && pwd)"
command -v sqlite3 >/dev/null || { echo "make_data.sh: sqlite3 is missing (apt-get install sqlite3)" >&2; exit 1; }
mkdir -p "$out/Data" "$out/BackUp" "$out/TEMP" "$out/Temp" "$out/Report"
mk() { # make <file> <sql>...
    local f="$out/$1"; shift
    if [ -e "$f" ]; then
        [ "$keep" = 1 ] && return 0
        [ -z "$(cd "$here" && find "$@" -newer "$f")" ] && return 0
        rm -f "$f"
    fi
    cat "${@/#/$here/}" | sqlite3 "$f.tmp" && mv "$f.tmp" "$f"
}
keep=1 mk DataBase.Mdb database.sql
mk Data.dat schema.sql list.sql
mk POS.dat schema.sql pos.sql
keep=1 mk Document.dat document.sql
mk Backup.dat schema.sql
mk Report/Report.mdb report.sql
[ -e "$out/Temp/Temp.mdb" ] || sqlite3 "$out/Temp/Temp.mdb" "PRAGMA user_version = 1;"
