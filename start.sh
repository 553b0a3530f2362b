#!/bin/bash
# Builds the menu, lays the stand-in of the suite's programs into its program folder, serves
# new builds of them from the FTP update stand-in, and starts the menu on the current DISPLAY.
set -e
cd "$(dirname "$0")"
dotnet build src/PelbeDor.vbproj
out=src/bin/Debug/net48
served=$(mktemp -d)
mkdir "$served/downloads"
for name in DradariaOLFnet DradariaREDnet DradariaLONnet DradariaRECEPTnet VMedlemsreg; do
  cp stubs/program.sh "$out/$name.exe"
  cp stubs/program.sh "$served/downloads/$name.exe"
done
/usr/bin/python3 stubs/ftpserver.py "$served" &
trap "kill $!" EXIT
MONO_IOMAP=all mono "$out/PelbeDor.exe"
