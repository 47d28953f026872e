#!/bin/bash
# Builds MD2xp and the stand-ins in stubs/, then starts the program from its output folder.
# With no display it runs under xvfb-run with the openbox window manager (window activation, which
# the port settings dialog relies on, needs one).
set -e
cd "$(dirname "$0")"
root=$PWD
out=src/bin/Debug/net48
dotnet build src/MD2xp.vbproj -nologo -v q
gcc -shared -fPIC -O2 -o $out/libinpout32.so stubs/inpout32.c
gcc -shared -fPIC -O2 -o $out/libuser32.so stubs/user32.c -lX11
cd $out
export MONO_IOMAP=all FONTCONFIG_FILE=$root/stubs/fonts.conf
if [ -z "$DISPLAY" ]; then
  exec xvfb-run -a -s "-screen 0 1280x1024x24" bash -c 'openbox & sleep 1; mono MD2xp.exe'
fi
exec mono MD2xp.exe
