#!/usr/bin/env bash
# Starts the stand-in for the weighing instrument (stubs/device, not the instrument): builds it
# and the modem-line library ptyioctl.so, links /dev/ttyUSB0 to one end of a socat pty pair and
# serves Modbus RTU on the other end until stopped. Words after the script go to the stand-in
# after stubs/device.txt, e.g.   bash stubs/start-device.sh addr=5 1=1000
# With the single word "build" it only builds.
# The program (and the tests) must run with LD_PRELOAD set to the path printed below.
set -e
here=$(cd "$(dirname "$0")" && pwd)
out=$here/bin
mkdir -p "$out"
[ "$out/ptyioctl.so" -nt "$here/ptyioctl.c" ] || gcc -shared -fPIC -o "$out/ptyioctl.so" "$here/ptyioctl.c" -ldl
[ "$out/Device.exe" -nt "$here/device/Device.vb" ] || dotnet build -nologo -v q -o "$out" "$here/device/Device.vbproj" >&2
[ "$1" != build ] || exit 0
rm -f "$out/device.pty"
socat pty,raw,echo=0,link=/dev/ttyUSB0 pty,raw,echo=0,link="$out/device.pty" &
socat=$!
for i in $(seq 50); do [ -e "$out/device.pty" ] && break; sleep 0.1; done
mono "$out/Device.exe" "$out/device.pty" "$here/device.txt" "$@" &
device=$!
trap 'kill $device $socat 2>/dev/null' EXIT INT TERM
echo "stand-in on /dev/ttyUSB0; set LD_PRELOAD=$out/ptyioctl.so for the program" >&2
wait $device
