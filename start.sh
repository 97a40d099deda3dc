#!/usr/bin/env bash
# Starts the stand-in ORCA database and the program under Mono; arguments such as Auto are passed on.
set -euo pipefail
cd "$(dirname "$0")"
bash stubs/orcadb.sh
dotnet build src -nologo -v q
LANG=ja_JP.UTF-8 MONO_IOMAP=all exec mono src/bin/Debug/net48/ORCAHaitaMaintenance.exe "$@"
