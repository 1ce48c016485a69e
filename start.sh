#!/bin/bash
# Builds the program and starts it under Mono with the stand-ins of stubs/ in place (run as root,
# on an X display): the Explorer "Shell Folders" key and the camera card at CAMERA_CARD.
set -e
cd "$(dirname "$0")"
dotnet build src -v q -nologo
. stubs/camera-card.sh
bash stubs/shell-folders.sh
MONO_IOMAP=all exec mono --profile=camera src/bin/Debug/net48/DigitalCameraFileCopy.exe
