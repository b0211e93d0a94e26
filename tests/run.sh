#!/bin/sh
# Builds and runs the tests under Mono on a virtual display. The runner works in the tests' output
# folder, which gets C:/temp and a home folder of its own for the settings and MyTargets.txt.
set -e
cd "$(dirname "$0")"
dotnet build -v q -nologo SAManualGoTo.Tests.vbproj
cd bin/Debug/net48
rm -rf C: c: home
mkdir -p C:/temp home && ln -s C: c:
HOME=$PWD/home MONO_IOMAP=all xvfb-run -a -s "-screen 0 1600x1000x24" \
  mono xunit.console.exe SAManualGoTo.Tests.dll -parallel none "$@"
