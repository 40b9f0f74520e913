#!/bin/bash
# Startet den Drucker (CUPS mit cups-pdf), baut JaldaVo mit den Tests und führt sie mit dem
# xunit-Konsolen-Runner unter Mono in Xvfb aus.
set -o pipefail
cd "$(dirname "$0")/.."
bash tests/drucker.sh || exit 1
dotnet build tests/JaldaVo.Tests/JaldaVo.Tests.vbproj -nologo -v q || exit 1
log=$(mktemp)
trap 'rm -f "$log"' EXIT
cd tests/JaldaVo.Tests/bin/Debug/net48
xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe JaldaVo.Tests.dll -noappdomain -parallel none | tee "$log"
rc=$?
summe=$(grep -E "Total: [0-9]+" "$log" | tail -1)
[[ "$summe" =~ Total:\ ([0-9]+),\ Errors:\ ([0-9]+),\ Failed:\ ([0-9]+) ]] || { echo "0 passed, 1 failed"; exit 1; }
fehler=$((BASH_REMATCH[2] + BASH_REMATCH[3]))
echo "$((BASH_REMATCH[1] - fehler)) passed, $fehler failed"
exit $rc
