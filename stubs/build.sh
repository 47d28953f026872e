#!/bin/bash
# Builds the stand-ins: the C4 controller (stubs/C4/bin) and, into the folder given, the native
# libraries Mono loads beside MD2xp.exe.
set -e
cd "$(dirname "$0")"
dotnet build C4/C4.vbproj -nologo -v q
gcc -shared -fPIC -O2 -o "$1"/libinpout32.so inpout32.c
gcc -shared -fPIC -O2 -o "$1"/libuser32.so user32.c -lX11
gcc -shared -fPIC -O2 -o "$1"/libptyioctl.so ptyioctl.c -ldl
