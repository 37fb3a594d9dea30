#!/usr/bin/env bash
# Starts GestionQuick under Mono: starts PostgreSQL if needed, creates the database gestionquick
# when it is missing, builds the program and runs it from its folder, beside its config.ini.
set -euo pipefail
cd "$(dirname "$0")"
pg_ctlcluster 15 main status >/dev/null 2>&1 || pg_ctlcluster 15 main start
bash db/create.sh
dotnet build GestionQuick/src/GestionQuick.vbproj -nologo -v q -clp:ErrorsOnly
cd GestionQuick/src/bin/Debug/net48
MONO_IOMAP=all exec mono GestionQuick.exe
