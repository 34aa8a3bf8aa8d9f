#!/bin/bash
# Builds the program, its stand-ins and the tests, starts the SQL Server stand-in on a fresh data
# folder, and runs the tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")/.."
# The printers (CUPS with a PDF printer and a raw queue LINE) need root.
[ "$(id -u)" = 0 ] && bash stubs/Printers/setup.sh
dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo
dotnet build stubs/Printers/LinePrinter.vbproj -v q -nologo
dotnet build stubs/Gateways/Gateways.vbproj -v q -nologo
dotnet build tests/Trader.Tests/Trader.Tests.vbproj -v q -nologo
PORT=${TRADER_TEST_PORT:-14330}
DATA=$(mktemp -d)
# Mono 6.8 maps backslashes (MONO_IOMAP=all) only when it opens a file, so the folders the
# program writes its print files into must stand under its folder already.
(cd tests/Trader.Tests/bin/Debug/net48 && mkdir -p C:/TSDATA/Temp C:/TSDATA/Data C:/TELRIZO/Data)
# The stand-in runs in the program's folder: data files named by RESTORE ... MOVE go there.
(cd tests/Trader.Tests/bin/Debug/net48 && exec dotnet ../../../../../stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll $PORT "$DATA" > "$DATA/server.log" 2>&1) &
SERVER=$!
# The raw printer behind the queue LINE writes what it is sent to $TRADER_LINE_PRN.
export TRADER_LINE_PRN="$DATA/line.prn"
dotnet stubs/Printers/bin/Debug/net10.0/LinePrinter.dll 9100 "$TRADER_LINE_PRN" > "$DATA/printer.log" 2>&1 &
PRINTER=$!
# The SMS gateway, mail server and FTP server the settings point at keep what they get here.
export TRADER_GATEWAYS="$DATA/gateways"
dotnet stubs/Gateways/bin/Debug/net10.0/Gateways.dll "$TRADER_GATEWAYS" 8025 2525 2121 > "$DATA/gateways.log" 2>&1 &
GATEWAYS=$!
trap 'rc=$?; kill $SERVER $PRINTER $GATEWAYS 2>/dev/null; wait $SERVER $PRINTER $GATEWAYS 2>/dev/null || true; rm -rf "$DATA"; exit $rc' EXIT
for i in $(seq 1 60); do grep -q listening "$DATA/server.log" && grep -q listening "$DATA/gateways.log" && grep -q listening "$DATA/printer.log" && break; sleep 0.5; done
cd tests/Trader.Tests/bin/Debug/net48
export TRADER_SQL="127.0.0.1,$PORT" MONO_IOMAP=all LANG=en_IN.UTF-8
# Mono 6.8 may abort its timer thread mid-sort as it shuts down after the run and then exits 1;
# the run's result is what xunit wrote, so a run whose report shows no failure passes.
xvfb-run -a -s "-screen 0 1366x768x24" mono xunit.console.exe Trader.Tests.dll -noappdomain -parallel none -xml "$DATA/results.xml" "$@" ||
  grep -Eq '<assembly [^>]*total="[1-9][0-9]*" [^>]*failed="0" [^>]*errors="0"' "$DATA/results.xml"
