#!/usr/bin/env bash
# Starts DocuPro under Mono and Xvfb. The database is data/docupro.db (or $DOCUPRO_DATA/docupro.db),
# made from the schema when none exists; DocuPro.ini beside the program points DataStore at that folder.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=en_US.UTF-8
data="${DOCUPRO_DATA:-$PWD/data}"
bin=001_DocuPro/src/bin/Debug/net48
mkdir -p "$data"
[ -e "$data/docupro.db" ] || sqlite3 "$data/docupro.db" < 001_DocuPro/src/Database/DocuPro.sql
dotnet build 001_DocuPro/src/DocuPro.vbproj
for part in Wpf/PresentationFramework Wpf/WindowsFormsIntegration ClickOnce/System.Deployment; do dotnet build "stubs/$part/${part#*/}.vbproj"; done
[ -e "$bin/DocuPro.ini" ] || printf 'DataStore=%s\nDatabase=docupro\n' "$data" > "$bin/DocuPro.ini"
runtime=stubs/Wpf/PresentationCore/bin/Debug/net48:stubs/Wpf/PresentationFramework/bin/Debug/net48:stubs/Wpf/WindowsFormsIntegration/bin/Debug/net48:stubs/ClickOnce/System.Deployment/bin/Debug/net48
MONO_PATH="$runtime" exec xvfb-run -a mono "$bin/DocuPro.exe" "$@"
