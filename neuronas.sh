#!/usr/bin/env bash
# Arranca Simulación Neuronas (SimulacionNeuronas, frmMDIPrincipal) con Mono: compila los stand-ins nativos y el
# programa, pone una pantalla (Xvfb si no hay DISPLAY) y la impresora PDF (stubs/impresora.sh), y ejecuta
# SimulacionNeuronas.exe desde su carpeta. Un fichero dado (.txt, .vts, .xls, .grp, .SimNeurona) se abre
# al arrancar. Los datos van a ~/Prácticas Datos/Simulación Neuronas V1.1 (V1.1-SimulacionNeuronas.ini).
set -e
raiz=$(cd "$(dirname "$0")" && pwd)
bin="$raiz/SimulacionNeuronas/src/bin/Debug/net48"
make -s -C "$raiz/stubs"
dotnet build "$raiz/SimulacionNeuronas/src/App.vbproj" -nologo -v q
bash "$raiz/stubs/impresora.sh"
pids=""
trap 'kill $pids 2>/dev/null' EXIT
if [ -z "$DISPLAY" ]; then
  Xvfb :96 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  pids="$pids $!"
  export DISPLAY=:96
  sleep 1
  # Un gestor de ventanas como en un escritorio: sin él Mono no da Activated ni devuelve el foco tras un diálogo
  openbox >/dev/null 2>&1 &
  pids="$pids $!"
fi
export LANG=es_ES.UTF-8 MONO_IOMAP=all
# El programa arranca en su carpeta: los ficheros de la línea de comandos van con su ruta completa
args=()
for a in "$@"; do [ -e "$a" ] && a=$(realpath "$a"); args+=("$a"); done
cd "$bin"
mono SimulacionNeuronas.exe "${args[@]}"
