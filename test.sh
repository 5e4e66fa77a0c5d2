#!/bin/bash
# Restores, builds and runs every test under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build BatchPrintSW.slnx -nologo -v q
export MONO_IOMAP=all
# Printing: the cups-pdf printer "PDF"; cupsd is started here when not running, and ended after.
if ! lpstat -r >/dev/null 2>&1; then
  cupsd -f & CUPSD_PID=$!; trap 'kill $CUPSD_PID' EXIT
  for i in $(seq 50); do lpstat -r >/dev/null 2>&1 && break; sleep 0.2; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null
RUNNER=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" tests/bin/Debug/net48/Tests.dll --noresult "$@"
