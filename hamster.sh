#!/usr/bin/env bash
# Arranca Hamster (frmPrincipal) con Mono: compila los stand-ins nativos y el programa,
# pone una pantalla (Xvfb si no hay DISPLAY), la impresora PDF (stubs/impresora.sh) y la placa serie
# de sustitución en COM1 (stubs/placaserie.sh, si está), y ejecuta Hamster.exe desde su carpeta.
# Los datos van a ~/Prácticas Datos/Hamster V3.0 (V3.0-Hamster.ini, GrabacionesBuffer, Log).
set -e
raiz=$(cd "$(dirname "$0")" && pwd)
bin="$raiz/Hamster/src/bin/Debug/net48"
make -s -C "$raiz/stubs"
dotnet build "$raiz/Hamster/src/App.vbproj" -nologo -v q
bash "$raiz/stubs/impresora.sh"
pids=""
trap 'kill $pids 2>/dev/null' EXIT
if [ -z "$DISPLAY" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  pids="$pids $!"
  export DISPLAY=:98
  sleep 1
  # Un gestor de ventanas como en un escritorio: sin él Mono no da Activated ni devuelve el foco tras un diálogo
  openbox >/dev/null 2>&1 &
  pids="$pids $!"
fi
if [ -f "$raiz/stubs/placaserie.sh" ]; then
  bash "$raiz/stubs/placaserie.sh" "$bin" 1 >/dev/null
  pids="$pids $(cat "$bin/COM1.pid")"
  export LD_PRELOAD="$raiz/stubs/bin/libptyioctl.so"
fi
export LANG=es_ES.UTF-8 MONO_IOMAP=all
cd "$bin"
mono Hamster.exe
