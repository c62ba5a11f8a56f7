#!/bin/bash
# bash run.sh test:  installs what is missing, starts the SQL Server stand-in, builds everything and
#                    runs the tests.
# bash run.sh start: the same install and stand-in, then builds and starts the program, under the
#                    DISPLAY that is set or under a new Xvfb.
set -e
cd "$(dirname "$0")"

if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete xvfb xauth >/dev/null
fi
bash stubs/SqlServer/start.sh

ekran() { if [ -n "$DISPLAY" ]; then "$@"; else xvfb-run -a -s "-screen 0 1280x900x24" "$@"; fi; }
export MONO_IOMAP=all

if [ "$1" = start ]; then
    dotnet build src/JKOPTTrigger.vbproj
    cd src/bin/Debug/net48
    ekran mono JK_OPT_Trigger.exe
else
    dotnet build tests/JKOPTTrigger.Tests/JKOPTTrigger.Tests.vbproj
    # A test that leaves a modal window open would wait forever; the timeout ends it.
    ekran timeout 600 dotnet test --no-build tests/JKOPTTrigger.Tests/JKOPTTrigger.Tests.vbproj
fi
