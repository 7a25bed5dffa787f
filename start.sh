#!/bin/sh
# Starts CommSendPlus under Mono with its stand-ins (see README): the null-modem pty pair
# (socat) whose near end is COM1 in the program's folder, the amplifier stand-in on its far
# end with its console open for typing, and Xvfb (display :99) when there is no DISPLAY.
set -e
cd "$(dirname "$0")/out"
if [ -z "$DISPLAY" ]; then
    Xvfb :99 -screen 0 1024x768x24 >/dev/null 2>&1 & xvfb=$!
    export DISPLAY=:99
    sleep 1
fi
socat pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=DEVICE & socat=$!
while [ ! -e COM1 ] || [ ! -e DEVICE ]; do sleep 0.1; done
exec 3<&0
mono stubs/Device.exe DEVICE <&3 & device=$!
export MONO_PATH="$PWD/stubs" LD_LIBRARY_PATH="$PWD/stubs"
LD_PRELOAD="$PWD/stubs/libwinmm.so" mono --agent=stubs/SerialEvents.exe CommSendPlus.exe || true
kill $device $socat ${xvfb:-} 2>/dev/null
