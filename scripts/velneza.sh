#!/usr/bin/env bash
# Starts Velneza: installs what is missing, starts MariaDB (loading db/ when the database is new)
# and, with no display, Xvfb; builds the program and runs it under Mono.
set -u
RAIZ=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
source "$RAIZ/scripts/ambiente.sh"
dotnet build -nologo -v q "$RAIZ/src/Velneza.vbproj" >/dev/null || exit 1
cd "$RAIZ/src/bin/Debug/net48" && exec mono Velneza.exe "$@"
