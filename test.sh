#!/bin/bash
# Builds MD2xp, its tests and the stand-ins in stubs/, starts the C4 stand-in behind the serial
# port /dev/ttyUSB9, then runs the tests under Mono with the xunit console runner on a virtual
# display.
set -e
cd "$(dirname "$0")"
root=$PWD
out=tests/bin/Debug/net48
dotnet build tests/MD2xp.Tests.vbproj -nologo -v q
stubs/build.sh $root/$out
export C4_PORT=/dev/ttyUSB9 C4_LOG=$root/$out/c4.log C4_INPUTS=$root/$out/c4.inputs
rm -f $C4_LOG $C4_INPUTS
socat PTY,link=$C4_PORT,raw,echo=0,ignoreeof EXEC:"mono $root/stubs/C4/bin/Debug/net48/C4.exe" &
trap "kill $!" EXIT
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
cp "$packages"/xunit.runner.console/2.9.3/tools/net472/* $out/
cd $out
export MONO_IOMAP=all FONTCONFIG_FILE=$root/stubs/fonts.conf
set +e
LD_PRELOAD=$root/$out/libptyioctl.so xvfb-run -a -s "-screen 0 1280x1024x24" mono xunit.console.exe MD2xp.Tests.dll -noshadow -parallel none "$@" | tee test.log
status=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' test.log | tail -1 |
  { read total errors failed; echo "$((total - failed)) passed, $((failed + errors)) failed"; }
exit $status
