#!/usr/bin/env bash
# Starts the program: builds it if needed, starts the SQL Server stand-in and the SMTP server
# (stubs/services.sh), runs DaldaNia.exe under Mono on $DISPLAY or, when there is none, under
# Xvfb, and stops the services when the program ends.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
OUT="$(pwd)/src/bin/Debug/net48"
for p in stubs/*/*.vbproj src/DaldaNia.vbproj; do dotnet build "$p" -nologo -v q >/dev/null || { echo "build of $p failed"; exit 1; }; done
. stubs/services.sh
start_services "$OUT"
trap stop_services EXIT
if [ -n "${DISPLAY:-}" ]; then
  mono "$OUT/DaldaNia.exe" "$@"
else
  xvfb-run -a -s "-screen 0 1600x1000x24" mono "$OUT/DaldaNia.exe" "$@"
fi
