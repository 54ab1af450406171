#!/usr/bin/env bash
# Starts the program on this machine: builds it, starts the stand-in search server of stubs/ on
# 127.0.0.1:8089, points the searches and the update check at it, and opens the main window
# (under Xvfb when there is no DISPLAY). With --updater the stand-in updater is put beside the
# program first.
set -e
cd "$(dirname "$0")"
dotnet build RankTracker.slnx -v q -nologo -clp:ErrorsOnly
out=src/bin/Debug/net48
cp stubs/App.exe.config $out/
if [ "$1" = --updater ]; then cp stubs/Updater/bin/Debug/net48/updater.exe $out/; fi
mono stubs/SearchServer/bin/Debug/net48/SearchServer.exe 8089 &
trap 'kill $!' EXIT
export MONO_IOMAP=all http_proxy=http://127.0.0.1:8089
if [ -n "$DISPLAY" ]; then mono $out/App.exe; else xvfb-run -a mono $out/App.exe; fi
