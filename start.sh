#!/usr/bin/env bash
# Starts the program as a user would: builds it and runs it from the working folder work/, whose
# folder named C:\ stands in for drive C:. `bash start.sh test` builds and runs the tests instead.
# Without a display it runs under xvfb-run.
set -euo pipefail
cd "$(dirname "$0")"
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a -s "-screen 0 1024x768x24 -noreset")
if [ "${1:-}" = test ]; then
  dotnet build tests -c Release -nologo -v q
  "${display[@]}" dotnet test tests -c Release --no-build
else
  dotnet build src -c Release -nologo -v q
  mkdir -p 'work/C:\'
  cd work
  "${display[@]}" mono ../src/bin/Release/net48/part.exe
fi
