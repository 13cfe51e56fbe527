#!/bin/sh
# Builds GCPOINTSET with the stand-ins of stubs/ laid beside it and starts it under Mono (under
# Xvfb when there is no display). A new SYSTEM.INI points it at the device stand-in, 127.0.0.1.
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all PATH="$(pwd)/stubs/notepad:$PATH"
dotnet build src/GCPOINTSET.vbproj
cd src/bin/Debug/net48
[ -f SYSTEM.INI ] || printf '[IP]\r\nIP_GCPOINT=127.0.0.1\r\n' > SYSTEM.INI
if [ -n "$DISPLAY" ]; then exec mono GCPOINTSET.exe; fi
exec xvfb-run -a mono GCPOINTSET.exe
