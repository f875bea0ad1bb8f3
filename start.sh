#!/usr/bin/env bash
# Builds and starts the program under Mono, in the user's display or, when there is none, in Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
./printer.sh
dotnet build src/InClass.vbproj -c Release -o out -v q -nologo >/dev/null
export MONO_IOMAP=all
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" mono out/InClass.exe "$@"
fi
exec mono out/InClass.exe "$@"
