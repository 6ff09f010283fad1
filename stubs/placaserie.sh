#!/usr/bin/env bash
# Stand-in for the serial acquisition board: makes <folder>/COM<n> a pseudo-terminal whose far end is
# stubs/bin/placaserie (the board program, built by `make -C stubs`), through socat in the background.
# Usage: placaserie.sh <folder> [n=1] [ADC bits 10|12, default 10]
# Prints socat's pid and records it in <folder>/COM<n>.pid; the board's LCD text and outputs go to
# <folder>/COM<n>.log. Stop it with: kill $(cat <folder>/COM<n>.pid)
# Mono opens the port name "COM<n>" as a file in the program's working folder; its SerialPort also
# needs LD_PRELOAD=<repo>/stubs/bin/libptyioctl.so in the program's environment (shared/notes/HOST.md).
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
carpeta=$(cd "${1:?usage: placaserie.sh <folder> [n] [bits]}" && pwd)
n=${2:-1}
bits=${3:-10}
[ -x "$stubs/bin/placaserie" ] || make -s -C "$stubs" bin/placaserie
cd "$carpeta"
if [ -f "COM$n.pid" ]; then kill "$(cat "COM$n.pid")" 2>/dev/null || true; rm -f "COM$n.pid"; fi
socat "PTY,link=COM$n,raw,echo=0" "EXEC:$stubs/bin/placaserie $bits" </dev/null >/dev/null 2>"COM$n.log" &
echo $! > "COM$n.pid"
for i in $(seq 1 50); do [ -e "COM$n" ] && break; sleep 0.1; done
cat "COM$n.pid"
