#!/usr/bin/env bash
# Builds and runs one of: test (all the tests), program (ZenvaVex), example (the control library's
# example). Without a display it runs under Xvfb with the openbox window manager.
set -euo pipefail
cd "$(dirname "$0")"
if [ -z "${DISPLAY:-}" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" bash -c 'openbox >/dev/null 2>&1 & sleep 1; exec "$0" "$@"' "$0" "$@"
fi
export LANG=ja_JP.UTF-8 MONO_IOMAP=all DOTNET_CLI_UI_LANGUAGE=en
export LD_LIBRARY_PATH="$PWD/stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
mkdir -p stubs/bin
gcc -shared -fPIC -o stubs/bin/libwinmm.so stubs/winmm.c
case "${1:-}" in
  test) dotnet test ZenvaVex.sln ;;
  program) dotnet build ZenvaVex/ZenvaVex.vbproj && mono ZenvaVex/bin/Debug/net48/ZenvaVex.exe ;;
  example) dotnet build example/ZenvaVexExample.vbproj && mono example/bin/Debug/net48/ZenvaVexExample.exe ;;
  *) echo "usage: $0 test|program|example" >&2; exit 2 ;;
esac
