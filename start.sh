#!/bin/bash
# Builds Trader, starts the SQL Server stand-in on 127.0.0.1:1433 (data kept in ./data) and then
# the program. On the first run, answer the server dialog with 127.0.0.1,1433 and SERVER.
set -e
cd "$(dirname "$0")"
# The printers (CUPS with a PDF printer and a raw queue LINE) need root.
[ "$(id -u)" = 0 ] && bash stubs/Printers/setup.sh
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo
dotnet build stubs/Printers/LinePrinter.vbproj -v q -nologo
dotnet build stubs/Gateways/Gateways.vbproj -v q -nologo
dotnet build src/Trader.vbproj -v q -nologo
mkdir -p data
# Mono 6.8 maps backslashes (MONO_IOMAP=all) only when it opens a file, so the folders the
# program writes its print files into must stand under its folder already.
(cd src/bin/Debug/net48 && mkdir -p C:/TSDATA/Temp C:/TSDATA/Data C:/TELRIZO/Data)
# The stand-in runs in the program's folder: data files named by RESTORE ... MOVE go there.
(cd src/bin/Debug/net48 && exec dotnet ../../../../stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll 1433 "$OLDPWD/data" > "$OLDPWD/data/server.log" 2>&1) &
SERVER=$!
# The raw printer behind the queue LINE writes what it is sent to data/line.prn.
dotnet stubs/Printers/bin/Debug/net10.0/LinePrinter.dll 9100 "$PWD/data/line.prn" > data/printer.log 2>&1 &
PRINTER=$!
# The SMS gateway (8025), mail server (2525) and Live App FTP server (2121) the settings point at.
dotnet stubs/Gateways/bin/Debug/net10.0/Gateways.dll "$PWD/data/gateways" 8025 2525 2121 > data/gateways.log 2>&1 &
GATEWAYS=$!
trap 'kill $SERVER $PRINTER $GATEWAYS 2>/dev/null' EXIT
for i in $(seq 1 60); do grep -q listening data/server.log && break; sleep 0.5; done
cd src/bin/Debug/net48
LANG=en_IN.UTF-8 MONO_IOMAP=all mono Trader.exe
