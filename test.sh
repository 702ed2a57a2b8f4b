#!/usr/bin/env bash
# Builds the program, its stand-ins and tests, starts what the tests need, runs every test
# under Xvfb with Mono, stops what it started, and prints "N passed, N failed" last.
set -u
cd "$(dirname "$0")"
ROOT=$(pwd)
need=""
for p in mono-complete xvfb xauth python3-aiosmtpd iputils-ping; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -qq >/dev/null && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null || { echo "apt-get failed"; echo "0 passed, 1 failed"; exit 1; }
fi
export MONO_IOMAP=all
for p in stubs/*/*.vbproj tests/DaldaNia.Tests.vbproj; do
  [ -f "$p" ] || continue
  dotnet build "$p" -nologo -v q 2>&1 | grep -E " error |[1-9][0-9]* Error\(s\)" | sort -u | tail -30
  [ "${PIPESTATUS[0]}" = 0 ] || { echo "build of $p failed"; echo "0 passed, 1 failed"; exit 1; }
done
OUT="$ROOT/tests/bin/Debug/net48"
. "$ROOT/stubs/services.sh"
start_services "$OUT"
# The settings the tests save on exit go to a fresh folder, so each run starts from the defaults.
export XDG_DATA_HOME="$(mktemp -d)"
trap 'stop_services; rm -rf "$XDG_DATA_HOME"' EXIT
rm -f "$OUT/results.xml" "$OUT/Data/srdb2.mdf"
( cd "$OUT" && xvfb-run -a -s "-screen 0 1600x1000x24" mono xunit.console.exe DaldaNia.Tests.dll -parallel none -noshadow -xml results.xml )
python3 - "$OUT/results.xml" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    r = ET.parse(sys.argv[1]).getroot()
    t = sum(int(a.get("total", 0)) for a in r.iter("assembly"))
    f = sum(int(a.get("failed", 0)) + int(a.get("errors", 0)) for a in r.iter("assembly"))
    s = sum(int(a.get("skipped", 0)) for a in r.iter("assembly"))
    print(f"{t - f - s} passed, {f} failed" + (f", {s} skipped" if s else ""))
    sys.exit(1 if f or not t else 0)
except Exception as e:
    print("no results:", e); print("0 passed, 1 failed"); sys.exit(1)
PY
