#!/usr/bin/env bash
# Builds the native stand-ins and the whole solution, then runs every test project.
# Tests with windows run under Xvfb (with openbox); printing goes to the CUPS PDF printer stand-in.
set -e
cd "$(dirname "$0")/.."
[ -f stubs/Makefile ] && make -s -C stubs
bash stubs/impresora.sh
if [ -z "$DISPLAY" ]; then
  exec env NEURONAS_XVFB=1 xvfb-run -a -s "-screen 0 1280x1024x24" bash "$0" "$@"
fi
# On our own Xvfb a window manager as on a desktop (without one Mono raises no Activated and loses focus after a dialog)
if [ -n "$NEURONAS_XVFB" ]; then
  openbox >/dev/null 2>&1 &
  trap "kill $!" EXIT
fi
export LANG=es_ES.UTF-8 MONO_IOMAP=all
dotnet build Neuronas.sln -nologo -v q
# Serial-port tests open the board stand-in's pty: Mono's SerialPort needs libptyioctl.so preloaded
LD_PRELOAD="$PWD/stubs/bin/libptyioctl.so" dotnet test Neuronas.sln --no-build -nologo -m:1
