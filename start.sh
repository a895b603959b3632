#!/usr/bin/env bash
# Starts the program as a user would: builds it, starts the stand-in for the vendor's banner server
# (stubs/) as the program's HTTP proxy, and runs the program from the working folder work/, whose
# folder named C:\ stands in for drive C:. `bash start.sh test` builds and runs the tests instead,
# with the same stand-in. Without a display it runs under xvfb-run. The stand-in is stopped at the end.
set -euo pipefail
cd "$(dirname "$0")"
port=${BANNER_PORT:-18080}
display=()
[ -n "${DISPLAY:-}" ] || display=(xvfb-run -a -s "-screen 0 1024x768x24")
dotnet build stubs -c Release -nologo -v q
if [ "${1:-}" = test ]; then
  dotnet build tests -c Release -nologo -v q
else
  dotnet build src -c Release -nologo -v q
fi
mono stubs/bin/Release/net48/BannerServer.exe "$port" &
banner=$!
trap 'kill $banner' EXIT
until (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; do kill -0 $banner; sleep 0.2; done
export http_proxy=http://127.0.0.1:$port/
if [ "${1:-}" = test ]; then
  "${display[@]}" dotnet test tests -c Release --no-build
else
  mkdir -p 'work/C:\'
  cd work
  "${display[@]}" mono ../src/bin/Release/net48/part.exe
fi
