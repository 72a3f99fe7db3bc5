#!/bin/sh
# Builds the program and its tests, then runs the tests under Mono on a virtual display.
set -e
cd "$(dirname "$0")"
dotnet build VMPROArchiveManager4.Tests.vbproj -nologo -v q -clp:ErrorsOnly
cd bin/Debug/net48
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe VMPROArchiveManager4.Tests.dll -noshadow -parallel none "$@"
