#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Xvfb with the PDF printer up.
set -e
cd "$(dirname "$0")/.."
bash stubs/printer.sh
dotnet build tests/Tests.vbproj -nologo -v q
cd tests/bin/Debug
MONO_IOMAP=all xvfb-run -a mono xunit.console.exe Tests.dll
