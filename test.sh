#!/bin/sh
# Builds the program and its tests, then runs the tests under Mono (needs an X display: DISPLAY).
set -e
cd "$(dirname "$0")"
PATH="$PWD/stubs/taskkill:$PATH" MONO_IOMAP=all LANG=fr_FR.UTF-8 DOTNET_CLI_UI_LANGUAGE=en \
  dotnet test tests/LogicielEcoleVelo.Tests/LogicielEcoleVelo.Tests.vbproj --logger "console;verbosity=normal" "$@"
