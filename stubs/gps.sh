#!/bin/bash
# Stand-in for the GPS receiver on a serial port: a pseudo-terminal made with socat and linked
# as /dev/ttyUSB0 (or $GPS_DEVICE), fed with a recording (the sample by default), one fix a
# second, over and over. Stop it with Ctrl-C. drataTix reads it when started with the
# LD_PRELOAD shim libptymodem.so (see README.md).
if [ "$1" = "--feed" ]; then
    while true; do
        while IFS= read -r line; do
            line=${line%$'\r'}
            printf '%s\r\n' "$line" 2>/dev/null || exit 0
            case $line in '$GPRMC'*) sleep 1 ;; esac
        done < "$GPS_RECORDING"
    done
fi
here=$(cd "$(dirname "$0")" && pwd)
# The recording reaches the feeder in the environment, so that a path with spaces stays whole.
export GPS_RECORDING=${1:-$here/track.nmea}
[ -f "$GPS_RECORDING" ] && [ -r "$GPS_RECORDING" ] || { echo "gps.sh: cannot read $GPS_RECORDING" >&2; exit 1; }
exec socat pty,link="${GPS_DEVICE:-/dev/ttyUSB0}",raw,echo=0,mode=666 \
    SYSTEM:"exec '$here/gps.sh' --feed"
