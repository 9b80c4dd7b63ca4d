#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q
export MONO_IOMAP=all
# What the program writes to its error output (the hidden-string stops) goes to a log.
xvfb-run -a -s "-screen 0 1280x1024x24" mono tests/bin/Debug/xunit.console.exe tests/bin/Debug/Tests.dll -noappdomain -parallel none 2> tests/bin/Debug/program-errors.log
