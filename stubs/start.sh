#!/usr/bin/env bash
# Starts the program under Mono against the wireless module stand-in: builds both, makes a socat
# pseudo-terminal pair, starts the stand-in on one end (lines typed here go to its standard input),
# points [Setting] Port of the program's Setting.ini at the other end, and starts the program.
#   bash stubs/start.sh [number of units, 2 if not given]
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/src/WinCTForWireless.vbproj" -nologo -v q
dotnet build "$root/stubs/WirelessModule/WirelessModule.vbproj" -nologo -v q
out=$root/src/bin/Debug/net48
dir=$(mktemp -d)
socat pty,link="$dir/A",raw,echo=0 pty,link="$dir/B",raw,echo=0 &
socat=$!
while [ ! -e "$dir/A" ] || [ ! -e "$dir/B" ]; do sleep 0.1; done
mono "$root/stubs/WirelessModule/bin/Debug/net48/WirelessModule.exe" "$dir/B" "${1:-2}" <&0 &
standin=$!
trap 'kill $standin $socat 2>/dev/null' EXIT
sed -i "s#^Port=[^\r]*#Port=$dir/A#" "$out/Setting.ini"
cd "$out"
MONO_IOMAP=all LD_PRELOAD="$out/libpty_ioctl.so" mono WinCTForWireless.exe
