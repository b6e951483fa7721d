#!/bin/bash
# Starts the launcher with what it needs: PostgreSQL with the program's database, and the
# HMS4WS stand-in server from stubs/ serving stubs/HMS4WS/News. Without a display, on Xvfb.
set -e
cd "$(dirname "$0")"
bash .ci/db
dotnet build Launcher.slnx -v q -nologo
mono stubs/HMS4WS/bin/Debug/net48/HMS4WS.exe stubs/HMS4WS/News &
trap "kill $!" EXIT
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then
  mono src/bin/Debug/net48/Launcher.exe
else
  xvfb-run -a -s "-screen 0 1024x768x24" mono src/bin/Debug/net48/Launcher.exe
fi
