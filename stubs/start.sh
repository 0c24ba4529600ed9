#!/bin/sh
# Starts the built program on the stand-in device data of this folder. The registry is copied
# once into a writable folder (CHOME_DATA, default ~/.chome-device), so later starts show what was
# saved; the phone folders are laid under /Windows, which MONO_IOMAP=all maps \Windows to.
here=$(cd "$(dirname "$0")" && pwd)
data=${CHOME_DATA:-$HOME/.chome-device}
[ -d "$data/registry" ] || { mkdir -p "$data" && cp -r "$here/registry" "$data/registry"; }
mkdir -p /Windows && cp -rn "$here/Windows/." /Windows/
export MONO_IOMAP=all MONO_REGISTRY_PATH="$data/registry"
exec mono "$here/../src/bin/Debug/net48/CHomeConfig.exe" "$@"
