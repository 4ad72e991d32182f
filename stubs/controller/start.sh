#!/usr/bin/env bash
# Stand-in for the controller: starts the simulated controller in the background on a serial
# pseudo-terminal (/dev/ttyUSBn), a USB report pseudo-terminal (/dev/hidrawN) and Modbus-TCP
# (127.0.0.1:502+n, or CONTROLLER_TCP_PORT), and prints their names.
#   start.sh MODEL [registers-file]     e.g. start.sh HAT553 stubs/controller/registers/hat553.txt
#   start.sh stop N|all                 stops instance N (printed at start) or every instance
# Settings (environment): CONTROLLER_ADDR (Modbus address, default 1), CONTROLLER_TCP_PORT.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
run=/tmp/controller-stub

if [ "${1:-}" = stop ]; then
    inst=${2:?usage: start.sh stop N|all}
    [ "$inst" = all ] && inst='*'
    for d in "$run"/$inst; do
        [ -f "$d/pids" ] || continue
        kill $(cat "$d/pids") 2>/dev/null || true
        rm -f $(cat "$d/links")
        rm -rf "$d"
    done
    exit 0
fi

model=${1:?usage: start.sh MODEL [registers-file] | start.sh stop N|all}
regs=""
[ -n "${2:-}" ] && regs=$(realpath "$2")

shim=$here/bin/modemshim.so
exe=$here/bin/Debug/net48/ControllerStub.exe
mkdir -p "$here/bin"
[ "$shim" -nt "$here/modemshim.c" ] || gcc -shared -fPIC -o "$shim" "$here/modemshim.c" -ldl
[ "$exe" -nt "$here/Program.vb" ] || dotnet build "$here/ControllerStub.vbproj" -nologo -v q >&2

n=0; while [ -e /dev/ttyUSB$n ] || [ -L /dev/ttyUSB$n ]; do n=$((n + 1)); done
h=0; while [ -e /dev/hidraw$h ] || [ -L /dev/hidraw$h ]; do h=$((h + 1)); done
port=/dev/ttyUSB$n
hid=/dev/hidraw$h
tcp=${CONTROLLER_TCP_PORT:-$((502 + n))}
dir=$run/$n
mkdir -p "$dir"
echo "$port $hid" > "$dir/links"

setsid socat pty,raw,echo=0,link="$port" pty,raw,echo=0,link="$dir/serial" </dev/null >>"$dir/log" 2>&1 &
echo $! >> "$dir/pids"
setsid socat pty,raw,echo=0,link="$hid" pty,raw,echo=0,link="$dir/hid" </dev/null >>"$dir/log" 2>&1 &
echo $! >> "$dir/pids"
for i in $(seq 50); do [ -e "$dir/serial" ] && [ -e "$dir/hid" ] && break; sleep 0.1; done

setsid mono "$exe" "$model" $regs --serial "$dir/serial" --hid "$dir/hid" --tcp "$tcp" \
    --addr "${CONTROLLER_ADDR:-1}" </dev/null >>"$dir/log" 2>&1 &
pid=$!
echo $pid >> "$dir/pids"
for i in $(seq 100); do grep -q "^ready" "$dir/log" && break; kill -0 $pid 2>/dev/null || break; sleep 0.1; done
if ! grep -q "^ready" "$dir/log"; then
    cat "$dir/log" >&2
    "$0" stop "$n"
    exit 1
fi

echo "controller stand-in $n: $model, Modbus address ${CONTROLLER_ADDR:-1}"
echo "serial port: $port"
echo "HID device:  $hid"
echo "TCP:         127.0.0.1:$tcp"
echo "log:         $dir/log   (stop: $0 stop $n)"
echo "run a program with: LD_PRELOAD=$shim MONO_IOMAP=all"
