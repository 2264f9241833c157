#!/bin/sh
# Stand-in for the device behind the serial port (a radio, a rotator), which is not to be had here.
# socat puts a pty on a port name in the current folder, where the stand-in SerialPort opens it:
#   sh stubs/device.sh COM3         a loopback: what the program sends comes back
#   sh stubs/device.sh COM5 DEV5    a pair: whoever opens ./DEV5 plays the device
if [ -n "$2" ]; then device="pty,raw,echo=0,link=$2"; else device="exec:cat"; fi
exec socat pty,raw,echo=0,link="$1" "$device"
