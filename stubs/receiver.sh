#!/bin/sh
# Stand-in for the Trimble receiver: links a pseudo-terminal as ./COM1 and writes the NMEA
# sentences of file $1 on its other end, one a second, from the top again, until stopped.
socat pty,raw,echo=0,link=COM1 pty,raw,echo=0,link=GPS &
trap 'kill $!; exit' INT TERM
sleep 1
while :; do
    grep -v '^#' "$1" | while read -r l; do printf '%s\r\n' "$l"; sleep 1; done
done > GPS
