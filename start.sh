#!/usr/bin/env bash
# Starts Security Browser here: builds it, starts the web service stand-in (stubs/Service), lays
# what the installer and Internet Explorer leave in the registry (stubs/Install), and runs the
# program under Mono, on Xvfb when there is no display. Arguments go to the program.
set -e
cd "$(dirname "$0")"
dotnet build SecurityBrowser.slnx -c Release -nologo -v q >/dev/null
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  pgrep -f "Xvfb :99" >/dev/null || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & sleep 1; }
fi
(echo >/dev/tcp/127.0.0.1/8731) 2>/dev/null || { mono stubs/Service/bin/Release/net48/ServiceStandIn.exe >/dev/null & sleep 1; }
mono stubs/Install/bin/Release/net48/InstallStandIn.exe http://127.0.0.1:8731/start.htm
exec mono src/bin/Release/net48/SecurityBrowser.exe "$@"
