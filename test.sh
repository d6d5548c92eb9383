#!/bin/bash
# Builds the program and its tests, makes the data files, and runs every test under Mono.
set -o pipefail
cd "$(dirname "$0")"
dotnet build tests/SAD.Tests/SAD.Tests.vbproj -nologo -v q || exit 1
dotnet build stubs/Gateway/Gateway.vbproj -nologo -v q || exit 1
OUT=src/bin/Debug
# The WhatsApp gateway stand-in, on 127.0.0.1.
(cd "$OUT" && exec mono Gateway.exe 8787 >/dev/null 2>&1) &
GPID=$!
# The runner sits beside the program, so Application.StartupPath is the program's folder.
cp -r "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/* "$OUT/"
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1600x1000x24 >/dev/null 2>&1 &
    XPID=$!
    export DISPLAY=:99
    sleep 2
fi
rm -f test-results.xml
# The tests' files go to a temporary folder of this run, and Mono's file dialogs forget the folder
# an earlier run left them in (a folder of images makes their thumbnail thread hang).
export TMPDIR="$(mktemp -d)"
rm -f "$HOME/.mono/mwf_config"
(cd "$OUT" && MONO_IOMAP=all LANG=C.UTF-8 timeout 1800 mono xunit.console.exe SAD.Tests.dll -noshadow -noappdomain -parallel none -xml ../../../test-results.xml)
RC=$?
kill $GPID 2>/dev/null
rm -rf "$TMPDIR"
[ -n "$XPID" ] && kill $XPID 2>/dev/null
PASSED=$(grep -o 'passed="[0-9]*"' test-results.xml 2>/dev/null | head -1 | tr -dc 0-9)
FAILED=$(grep -o 'failed="[0-9]*"' test-results.xml 2>/dev/null | head -1 | tr -dc 0-9)
echo "${PASSED:-0} passed, ${FAILED:-0} failed"
[ "$RC" -eq 0 ] && [ "${FAILED:-1}" -eq 0 ] && [ "${PASSED:-0}" -gt 0 ]
