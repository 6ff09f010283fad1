#!/usr/bin/env bash
# Builds the native stand-ins and the whole solution, then runs every test project.
# Tests with windows run under Xvfb; printing goes to the CUPS PDF printer stand-in.
set -e
cd "$(dirname "$0")/.."
[ -f stubs/Makefile ] && make -s -C stubs
bash stubs/impresora.sh
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" bash "$0" "$@"
fi
export LANG=es_ES.UTF-8 MONO_IOMAP=all
dotnet build Neuronas.sln -nologo -v q
# Serial-port tests open the board stand-in's pty: Mono's SerialPort needs libptyioctl.so preloaded
LD_PRELOAD="$PWD/stubs/bin/libptyioctl.so" dotnet test Neuronas.sln --no-build -nologo -m:1
