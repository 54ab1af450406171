#!/usr/bin/env bash
# Installs what is missing (Debian's Mono packages and Xvfb), builds the program, the stand-ins of
# stubs/ and the tests, and runs all tests under Xvfb.
set -e
cd "$(dirname "$0")"
packages="mono-devel libmono-system-windows-forms4.0-cil libmono-system-xml-linq4.0-cil xvfb xauth"
dpkg -s $packages >/dev/null 2>&1 || { apt-get update && apt-get install -y $packages; }
dotnet build RankTracker.slnx -v q -nologo -clp:ErrorsOnly
cd tests/bin/Debug/net48
MONO_IOMAP=all xvfb-run -a mono "${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" Tests.dll -noshadow
