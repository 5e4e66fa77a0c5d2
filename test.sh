#!/bin/bash
# Restores, builds and runs every test under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build BatchPrintSW.slnx -nologo -v q
export MONO_IOMAP=all
RUNNER=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/nunit.consolerunner/3.16.3/tools/nunit3-console.exe)
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$RUNNER" tests/bin/Debug/net48/Tests.dll --noresult "$@"
