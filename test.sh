#!/bin/bash
# Builds everything and runs the tests under Xvfb against the MariaDB of start-db.sh.
set -e
cd "$(dirname "$0")"
./start-db.sh
dotnet build lorvoVan.slnx
cd tests/lorvoVan.Tests/bin/Debug/net48
LORVOVAN_CPM=127.0.0.1:3106 MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono lorvoVan.Tests.exe -parallelMode none
