#!/bin/bash
# The test command: builds the program and its tests and runs them under Mono inside Xvfb with a
# window manager, with the stand-ins of stubs/ in place and a HOME of the run's own (run as root).
set -e
cd "$(dirname "$0")/.."
dotnet build tests -v q -nologo
runner="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
. stubs/camera-card.sh
export HOME="$(mktemp -d)" MONO_IOMAP=all
bash stubs/shell-folders.sh
xvfb-run -a -s "-screen 0 1024x768x24" bash -c 'openbox & sleep 1; mono --profile=camera "$0" tests/bin/Debug/net48/DigitalCameraFileCopy.Tests.dll -parallel none -noappdomain' "$runner"
