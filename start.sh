#!/bin/bash
# Starts EvviZa under Mono: builds it, puts the MR330 stand-in on /dev/ttyUSB0 (MODEL=MR320 for
# the MR320; --no-controller for none, so that the device dialog comes up) and runs the program
# from this folder, where the default log path "C:\" is a folder. Xvfb stands in for a display
# when there is none.
set -e
cd "$(dirname "$0")"
dotnet build EvviZa.sln -v q -nologo >/dev/null
gcc -shared -fPIC -o stubs/PtyShim/libptyshim.so stubs/PtyShim/ptyshim.c -ldl
mkdir -p 'C:\'
if [ "$1" != "--no-controller" ]; then
    rm -f /dev/ttyUSB0
    socat PTY,link=/dev/ttyUSB0,raw,echo=0 "EXEC:mono $PWD/stubs/Controller/bin/Debug/net48/Controller.exe ${MODEL:-MR330}" &
    trap 'kill %1 2>/dev/null' EXIT
    sleep 1
fi
run="mono src/bin/Debug/net48/EvviZa.exe"
[ -n "$DISPLAY" ] || run="xvfb-run -a -s '-screen 0 1400x800x24' $run"
LD_PRELOAD=$PWD/stubs/PtyShim/libptyshim.so eval "$run"
