#!/usr/bin/env bash
# Starts the feeder server stand-in (BELRAVELFeeder.asmx on http://127.0.0.1:8765/) in the background:
# builds it and the framework stand-in it serves zipped (../Framework), starts it under Mono unless it already answers,
# and waits until it answers. Log: bin/server.log.
set -euo pipefail
cd "$(dirname "$0")"
URL=http://127.0.0.1:8765/BELRAVELFeeder.asmx?wsdl
answers() { curl -sf -o /dev/null "$URL"; }
answers && exit 0
dotnet build -nologo -v q FeederServer.vbproj
dotnet build -nologo -v q ../Framework/Framework.vbproj
MONO_IOMAP=all nohup mono bin/FeederServer.exe >bin/server.log 2>&1 &
for _ in $(seq 60); do answers && exit 0; sleep 1; done
echo "The feeder stand-in does not answer at $URL; see $(pwd)/bin/server.log" >&2
exit 1
