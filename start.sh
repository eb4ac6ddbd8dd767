#!/usr/bin/env bash
# Starts TaldaRia with its stand-ins from stubs/ (the FTP host and the licence server), in the
# working folder run/ (git ignores it), under Xvfb when there is no display.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/TaldaRia.vbproj -nologo -v q
dotnet build stubs/LicenceServer/LicenceServer.vbproj -nologo -v q
mkdir -p run
[ -d run/host ] || cp -r stubs/host run/host
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -d run/host -w -u dac -P dac >run/ftp.log 2>&1 &
mono stubs/LicenceServer/bin/Debug/net48/LicenceServer.exe 8021 >run/licence.log 2>&1 &
trap 'kill $(jobs -p) 2>/dev/null' EXIT
cd run
export MONO_IOMAP=all
if [ -n "${DISPLAY:-}" ]; then
    mono ../src/bin/Debug/net48/TaldaRia.exe
else
    xvfb-run -a mono ../src/bin/Debug/net48/TaldaRia.exe
fi
