#!/usr/bin/env bash
# Arranca el programa "Simulación Neuronas" (002) con Mono:
#   bash neuronas.sh [fichero]
# Construye los sustitutos nativos (make -C stubs), usa Xvfb si no hay pantalla, arranca la
# impresora PDF (stubs/impresora.sh) y ejecuta el programa desde su directorio.
set -e
cd "$(dirname "$0")"
make -s -C stubs
[ -f 002_part/src/bin/Debug/net48/SimulacionNeuronas.exe ] || dotnet build 002_part/src/App.vbproj -nologo -v q
bash stubs/impresora.sh
if [ -z "$DISPLAY" ]; then
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  trap "kill $! 2>/dev/null" EXIT
  export DISPLAY=:98
  sleep 1
fi
export LANG=es_ES.UTF-8 MONO_IOMAP=all
# Los ficheros de la línea de comandos se dan completos (el programa arranca en su directorio)
ARGS=()
for a in "$@"; do [ -e "$a" ] && a="$(realpath "$a")"; ARGS+=("$a"); done
cd 002_part/src/bin/Debug/net48
mono SimulacionNeuronas.exe "${ARGS[@]}"
