#!/bin/bash
# Builds CYLEVO and starts it with every stand-in from stubs/: the I/O board (COM1) and LED sign
# (COM2), the two parking hosts (127.0.0.1:5001, 5002), the LAN I/O controller (5003) and the
# camera, which sees scene.jpg beside CYLEVO.exe. The settings in src/Settings/ are copied beside
# CYLEVO.exe where none exist yet. The stand-ins' output goes to stubs-*.log there.
# Needs a display (DISPLAY) with a window manager and MariaDB set up as in README.
set -e
root=$(cd "$(dirname "$0")" && pwd)
out=$root/src/bin/Debug/net48
dotnet build "$root/src/CYLEVO.vbproj" -v q -nologo
dotnet build "$root/stubs/SerialDevices/SerialDevices.vbproj" -v q -nologo
dotnet build "$root/stubs/LanDevices/LanDevices.vbproj" -v q -nologo
gcc -shared -fPIC -o "$root/stubs/ptyserial/libptyserial.so" "$root/stubs/ptyserial/ptyserial.c" -ldl
cd "$out"
for f in "$root"/src/Settings/*.ini; do cp -n "$f" "Ini\\$(basename "$f")"; done
pids=()
trap 'kill "${pids[@]}" 2>/dev/null' EXIT
for d in board sign; do
    mono "$root/stubs/SerialDevices/bin/Debug/net48/SerialDevices.exe" $d > stubs-$d.log 2>&1 & pids+=($!)
done
lan=$root/stubs/LanDevices/bin/Debug/net48/LanDevices.exe
for d in "host 5001" "host 5002" "lio 5003"; do
    mono "$lan" $d < /dev/null > "stubs-${d/ /-}.log" 2>&1 & pids+=($!)
done
sleep 2
echo "stand-ins: tail -f $out/stubs-*.log"
LANG=ko_KR.EUC-KR LD_PRELOAD=$root/stubs/ptyserial/libptyserial.so mono CYLEVO.exe
