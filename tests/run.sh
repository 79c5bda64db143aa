#!/usr/bin/env bash
# Construit le programme et ses tests, puis lance les tests sous Xvfb, dans un dossier personnel neuf
# (données, réglages et base de chaque essai y sont créés). Dernière ligne : "N passed, N failed".
set -uo pipefail
cd "$(dirname "$0")"
dotnet build -nologo -v q Collec.Tests.vbproj || exit 1
paquets="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
cp "$paquets"/xunit.runner.console/2.9.3/tools/net48/* bin/Debug/
HOME="$(mktemp -d)"
export HOME MONO_IOMAP=all
cd bin/Debug
xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe Collec.Tests.dll -parallel none -noappdomain 2>&1 | tee resultats.txt
ligne=$(grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*" resultats.txt | tail -1)
if [ -z "$ligne" ]; then echo "0 passed, 1 failed"; exit 1; fi
read -r total erreurs echecs sautes <<< "$(echo "$ligne" | grep -o "[0-9]*" | tr '\n' ' ')"
echo "$((total - erreurs - echecs - sautes)) passed, $((erreurs + echecs)) failed"
[ "$((erreurs + echecs))" -eq 0 ]
