#!/usr/bin/env bash
# Stand-in for a serial device on this machine. Builds stubs/modemlines.so, which the mono process
# that opens the port loads with LD_PRELOAD, and starts a null-modem pair of pseudo-terminals from
# socat, linked as DIR/COM3 (the program's side) and DIR/COM4 (the device's side). A pair started
# earlier in DIR is stopped first.
set -eu
stubs=$(cd "$(dirname "$0")" && pwd)
mkdir -p "${1:-.}"
dir=$(cd "${1:-.}" && pwd)
gcc -shared -fPIC -O2 -o "$stubs/modemlines.so" "$stubs/modemlines.c" -ldl
pkill -f "link=$dir/COM3" || true
rm -f "$dir/COM3" "$dir/COM4"
setsid socat pty,raw,echo=0,link="$dir/COM3" pty,raw,echo=0,link="$dir/COM4" </dev/null >/dev/null 2>&1 &
for i in $(seq 50); do
  [ -e "$dir/COM3" ] && [ -e "$dir/COM4" ] && exit 0
  sleep 0.1
done
echo "serial-pair: socat did not link $dir/COM3 and $dir/COM4" >&2
exit 1
