#!/usr/bin/env bash
# Starts Lavorazioni as the ERP starts it, on a sample database: ./run.sh [operator code, 01 if left out]
# The sample database is built in sample/ from src/*.sql and stubs/erp.sql when it is not there yet.
set -euo pipefail
cd "$(dirname "$0")"
export DRIVE_C="$PWD/sample/C" LANG=it_IT.UTF-8
database="$PWD/sample/erp.mdb"
stampa="$DRIVE_C/Dream2000/addin/lavorazioni/tmp_schedalav.mdb"
if [ ! -f "$database" ]; then
    mkdir -p "$(dirname "$stampa")"
    cat src/Lavorazioni.sql stubs/erp.sql | sqlite3 "$database"
    sqlite3 "$stampa" < src/tmp_schedalav.sql
fi
dotnet build src -nologo -v q
programma=(mono src/bin/Debug/net48/Lavorazioni.exe "$database" "${1:-01}")
if [ -n "${DISPLAY:-}" ]; then "${programma[@]}"; else xvfb-run -a "${programma[@]}"; fi
