# Device stand-in for the camera card, sourced by the start and test commands (run as root).
# The card is a tmpfs mounted at CAMERA_CARD (default /media/CAMERA) from a source that starts with
# "/", so that Mono's DriveInfo lists it; camera-card.c, built here, makes that mount answer Removable.
export CAMERA_CARD="${CAMERA_CARD:-/media/CAMERA}"
stubs="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
mkdir -p "$stubs/obj" "$CAMERA_CARD"
gcc -shared -fPIC -o "$stubs/obj/libmono-profiler-camera.so" "$stubs/camera-card.c" $(pkg-config --cflags mono-2)
export LD_LIBRARY_PATH="$stubs/obj${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
mountpoint -q "$CAMERA_CARD" || mount -t tmpfs /dev/camera-card "$CAMERA_CARD"
