#!/usr/bin/env bash
# Installs what this machine lacks (Debian), builds the program and runs its tests in a private
# X server, with the CUPS PDF queue as the printer.
set -euo pipefail
cd "$(dirname "$0")"
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v Xvfb >/dev/null || need+=(xvfb)
command -v cupsd >/dev/null || need+=(cups-daemon)
command -v lpadmin >/dev/null || need+=(cups-client)
[ -e /usr/lib/cups/backend/cups-pdf ] || need+=(printer-driver-cups-pdf)
command -v pdftotext >/dev/null || need+=(poppler-utils)
command -v xdg-open >/dev/null || need+=(xdg-utils)
if [ ${#need[@]} -gt 0 ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends "${need[@]}" >/dev/null
fi
./printer.sh
export MONO_IOMAP=all
export XDG_DATA_HOME=$(mktemp -d) XDG_CONFIG_HOME=$(mktemp -d)
fifo=$(mktemp -u); mkfifo "$fifo"
Xvfb -displayfd 3 -screen 0 1280x1024x24 -noreset -nolisten tcp 3>"$fifo" 2>/dev/null &
xpid=$!; read -r dnum < "$fifo"; rm -f "$fifo"; export DISPLAY=":$dnum"
set +e
dotnet test tests/InClass.Tests/InClass.Tests.vbproj "$@"
rc=$?
kill "$xpid"; wait "$xpid" 2>/dev/null
exit $rc
