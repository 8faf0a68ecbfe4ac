#!/bin/bash
# Starts lorvoVan.exe (or, with "example", the FrmCsSetup example: ./start.sh example 요양기관기호 컴퓨터명)
# against the MariaDB of start-db.sh, which also stands for the central server.
set -e
cd "$(dirname "$0")"
./start-db.sh
if [ "$1" = example ]; then
  shift
  dotnet build example/FrmCsSetupExample/FrmCsSetupExample.vbproj
  cd example/FrmCsSetupExample/bin/Debug/net48 && exe=FrmCsSetupExample.exe
else
  dotnet build src/lorvoVan.vbproj
  cd src/bin/Debug/net48 && exe=lorvoVan.exe
fi
LORVOVAN_CPM=127.0.0.1:3106 MONO_IOMAP=all exec mono $exe "$@"
