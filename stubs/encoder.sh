#!/bin/sh
# Stand-in for the RDS encoder (a device, not rebuilt): makes a terminal named after the port
# (COM1 unless told) in the working directory with socat, and appends every byte that reaches
# it to a file (encoder.bin unless told). Usage: stubs/encoder.sh [PORT] [FILE]
exec socat -u PTY,link="${1:-COM1}",rawer OPEN:"${2:-encoder.bin}",creat,append
