#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/Tests.vbproj -nologo -v q
export MONO_IOMAP=all
out=tests/bin/Debug
rm -f "$out/results.xml"
# What the program writes to its error output (the hidden-string stops) goes to a log. Mono can
# fail in a finalizer after the last test as it shuts down, so the results file decides.
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$out/xunit.console.exe" "$out/Tests.dll" \
  -noappdomain -parallel none -xml "$out/results.xml" 2> "$out/program-errors.log" || true
totals=$(grep -o '<assembly [^>]*>' "$out/results.xml")
passed=$(echo "$totals" | grep -o ' passed="[0-9]*"' | grep -o '[0-9]*')
failed=$(echo "$totals" | grep -o ' failed="[0-9]*"' | grep -o '[0-9]*')
errors=$(echo "$totals" | grep -o ' errors="[0-9]*"' | grep -o '[0-9]*')
echo "$passed passed, $failed failed"
[ "$failed" = 0 ] && [ "$errors" = 0 ] && [ "$passed" -gt 0 ]
