#!/bin/bash
# Builds the program if needed and starts it under Mono from its output folder.
cd "$(dirname "$0")"
OUT=src/bin/Debug
dotnet build src/SAD.vbproj -nologo -v q || exit 1
dotnet build stubs/Gateway/Gateway.vbproj -nologo -v q || exit 1
cd "$OUT" || exit 1
# The WhatsApp gateway stand-in, on 127.0.0.1, for as long as the program runs.
mono Gateway.exe 8787 >/dev/null 2>&1 &
GPID=$!
trap 'kill $GPID 2>/dev/null' EXIT
MONO_IOMAP=all LANG=C.UTF-8 mono SAD.exe "$@"
