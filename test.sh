#!/bin/bash
# Restores, builds and runs every test under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build BatchPrintSW.slnx -nologo -v q
export MONO_IOMAP=all
# One Xvfb for the run: it takes a free display itself and writes its number once it accepts clients;
# -noreset: a fixture that opens the display just as the last client leaves is not refused by a reset.
XFD=$(mktemp); Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp -noreset 3>"$XFD" 2>/dev/null & XVFB_PID=$!
trap 'kill $XVFB_PID $CUPSD_PID 2>/dev/null; rm -f "$XFD"' EXIT
for i in $(seq 100); do [[ -s $XFD ]] && break; sleep 0.1; done
export DISPLAY=:$(cat "$XFD")
# Printing: the cups-pdf printer "PDF"; cupsd is started here when not running, and ended after.
if ! lpstat -r | grep -qx "scheduler is running"; then
  cupsd -f & CUPSD_PID=$!
  for i in $(seq 50); do lpstat -r | grep -qx "scheduler is running" && break; sleep 0.2; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
RUNNER=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
if [[ $# -gt 0 ]]; then
  mono "$RUNNER" tests/bin/Debug/net48/Tests.dll --noresult "$@"
  exit
fi
# Each fixture runs in a process of its own: Mono's Windows Forms keeps state from one main window
# to the next that a long run of them does not survive.
set +e
PASSED=0; FAILED=0; RC=0
for CLASS in $(grep -h -A1 "^<TestFixture" tests/*.vb | sed -n 's/^Public Class \([A-Za-z0-9_]*\).*/\1/p'); do
  # A run that Mono itself ends (a native crash, no result at all) is tried again, twice at most.
  for TRY in 1 2 3; do
    OUT=$(mono "$RUNNER" tests/bin/Debug/net48/Tests.dll --inprocess --noresult --where "class == Tests.$CLASS" 2>&1)
    R=$?
    grep -q "Test Count:" <<<"$OUT" && break
    echo "$CLASS: no result (try $TRY)"
  done
  ((RC |= R))
  echo "$OUT" | sed -n '/^Errors, Failures and Warnings/,/^Run Settings/p;/Test Count:/p' | sed "s/^/$CLASS: /"
  LINE=$(grep "Test Count:" <<<"$OUT" | tail -1)
  [[ -n "$LINE" ]] || { echo "$OUT" | tail -20; RC=1; FAILED=$((FAILED + 1)); }
  P=$(sed -nE 's/.*Passed: ([0-9]+).*/\1/p' <<<"$LINE"); F=$(sed -nE 's/.*Failed: ([0-9]+).*/\1/p' <<<"$LINE")
  PASSED=$((PASSED + ${P:-0})); FAILED=$((FAILED + ${F:-0}))
done
echo "$PASSED passed, $FAILED failed"
exit $RC
