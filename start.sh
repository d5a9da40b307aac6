#!/bin/sh
# Starts ScheduleMakerFast under Mono: builds if needed, makes Mono's Run key exist,
# runs from the program's output folder (archives are extracted into the current folder).
set -e
cd "$(dirname "$0")"
[ -f "src/bin/Debug/Cylano G-Series.exe" ] || dotnet build src
RUNKEY=/etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run
[ -d "$RUNKEY" ] || mkdir -p "$RUNKEY" 2>/dev/null || sudo mkdir -p "$RUNKEY"
cd src/bin/Debug
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then
  exec mono "Cylano G-Series.exe" "$@"
else
  exec xvfb-run -a mono "Cylano G-Series.exe" "$@"
fi
