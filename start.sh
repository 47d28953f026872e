#!/bin/bash
# Builds MD2xp and the stand-ins in stubs/, starts the C4 stand-in behind the serial port C4_PORT
# (/dev/ttyUSB0 by default; its log and inputs files are C4_LOG and C4_INPUTS, in the output
# folder by default), then starts the program from its output folder. With no display it runs
# under xvfb-run with the openbox window manager (window activation, which the port settings
# dialog relies on, needs one).
set -e
cd "$(dirname "$0")"
root=$PWD
out=$root/src/bin/Debug/net48
dotnet build src/MD2xp.vbproj -nologo -v q
stubs/build.sh $out
export C4_LOG=${C4_LOG:-$out/c4.log} C4_INPUTS=${C4_INPUTS:-$out/c4.inputs}
socat PTY,link=${C4_PORT:-/dev/ttyUSB0},raw,echo=0,ignoreeof EXEC:"mono $root/stubs/C4/bin/Debug/net48/C4.exe" &
trap "kill $!" EXIT
cd $out
export MONO_IOMAP=all FONTCONFIG_FILE=$root/stubs/fonts.conf
run="LD_PRELOAD=$out/libptyioctl.so mono MD2xp.exe"
if [ -z "$DISPLAY" ]; then
  xvfb-run -a -s "-screen 0 1280x1024x24" bash -c "openbox & sleep 1; $run"
else
  bash -c "$run"
fi
