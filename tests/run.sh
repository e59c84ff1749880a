#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Mono on a virtual display with a
# window manager (minimizing a window needs one). HOME points at a temporary folder, so that no
# test touches the user's own settings or lists.
set -u
cd "$(dirname "$0")/.."
dotnet build tests/ZenviRenNX.Tests.vbproj || exit 1
runner=~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
HOME=$(mktemp -d) MONO_IOMAP=all LANG=ja_JP.UTF-8 timeout 1800 xvfb-run -a \
    sh -c "openbox >/dev/null 2>&1 & sleep 2; mono $runner tests/bin/Debug/net48/ZenviRenNX.Tests.dll"
