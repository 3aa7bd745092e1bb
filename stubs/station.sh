#!/usr/bin/env bash
# Stand-in for a total station: sends a data file over a virtual serial line made with socat.
# Prints the program's end of the line (a new /dev/ttyUSB<n>), waits for Enter (as one presses
# send on the station), sends the file, then after a pause the end mark Chr(26) on its own.
# On first use it also builds modemlines.so, which the program needs preloaded to open the line.
set -euo pipefail
file=${1:?usage: stubs/station.sh DATA-FILE}
here=$(dirname "$0")
[ -e "$here/modemlines.so" ] || gcc -shared -fPIC -o "$here/modemlines.so" "$here/modemlines.c" -ldl
n=0
while [ -e "/dev/ttyUSB$n" ] || [ -L "/dev/ttyUSB$n" ]; do n=$((n + 1)); done
port=/dev/ttyUSB$n
trap 'rm -f "$port"' EXIT
exec 3>&1
{
    until [ -e "$port" ]; do sleep 0.1; done
    echo "$port" >&3
    echo "Press Enter to send $file" >&3
    read -r _
    cat "$file"
    sleep 2
    printf '\032'
    sleep 1
} | socat -u STDIN PTY,link="$port",raw,echo=0
