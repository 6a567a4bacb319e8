#!/bin/sh
# Builds if needed, then starts LogicielEcoleVelo under Mono with the stand-ins of stubs/.
set -e
cd "$(dirname "$0")"
dotnet build src/LogicielEcoleVelo.vbproj -c Release -v q -nologo
cd src/bin/Release
PATH="$OLDPWD/stubs/taskkill:$PATH" MONO_IOMAP=all LANG=fr_FR.UTF-8 exec mono LogicielEcoleVelo.exe "$@"
