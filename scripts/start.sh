#!/usr/bin/env bash
# Starts the program with the local servers: starts them (scripts/servers.sh), builds the program and runs it under
# Mono in Spanish culture (under Xvfb when there is no display). The login window is the first screen.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
bash "$root/scripts/servers.sh"
cd "$root/src" && dotnet build -v q -nologo | grep -E ' error ' || true
cd bin/Debug/net48
mkdir -p "C:/temporal"; [ -e "c:" ] || ln -s "C:" "c:"
mkdir -p "$HOME/Desktop"  # Mono's file dialog falls back to the Desktop and hangs when it is missing
# Templates the code opens under C:\ (valuation and TNP workbooks, the default support picture); templates/Documentos goes to My Documents
find "$root/templates" -mindepth 1 -maxdepth 1 ! -name Documentos -exec cp -r {} "C:/" \;
# Templates the code opens in My Documents (SpecialFolder.Personal: $HOME under Mono); a user's own copy stays
cp -rn "$root/templates/Documentos/." "$HOME/"
x=(); [ -n "${DISPLAY:-}" ] || x=(xvfb-run -a)
LANG=es_ES.UTF-8 LC_ALL=es_ES.UTF-8 MONO_IOMAP=all exec "${x[@]}" mono NorlaLor.exe
