#!/usr/bin/env bash
# Starts the program with the local servers: starts them (scripts/servers.sh), builds the program and runs it under
# Mono in Spanish culture (under Xvfb when there is no display). The login window is the first screen.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/scripts/servers.sh"
cd "$root/src" && dotnet build -v q -nologo | grep -E ' error ' || true
cd bin/Debug/net48
mkdir -p "C:/temporal"; [ -e "c:" ] || ln -s "C:" "c:"
# Templates the code opens under C:\ (valuation and TNP workbooks)
cp -r "$root/templates/." "C:/"
x=(); [ -n "${DISPLAY:-}" ] || x=(xvfb-run -a)
LANG=es_ES.UTF-8 LC_ALL=es_ES.UTF-8 MONO_IOMAP=all exec "${x[@]}" mono NorlaLor.exe
