#!/usr/bin/env bash
# Starts GARRONO: builds it if needed, starts the licence stand-in on this machine, runs the program
# under Mono with the opener stand-ins first on PATH, and stops the stand-in when the program ends.
set -e
cd "$(dirname "$0")"
dotnet build GARRONO.sln -nologo -v q
mono stubs/LicenceServer/bin/Debug/net48/LicenceServer.exe 8731 3.0.0 &
trap "kill $! 2>/dev/null" EXIT
PATH="$PWD/stubs/bin:$PATH" MONO_IOMAP=all mono src/bin/Debug/net48/GARRONO.exe
