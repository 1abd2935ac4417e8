#!/bin/bash
# Builds everything (the solution and the pty shim) and runs the tests under Mono and Xvfb.
set -e
cd "$(dirname "$0")"
dotnet build EvviZa.sln -v q -nologo
gcc -shared -fPIC -o stubs/PtyShim/libptyshim.so stubs/PtyShim/ptyshim.c -ldl
mkdir -p 'C:\'
LD_PRELOAD=$PWD/stubs/PtyShim/libptyshim.so xvfb-run -a mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
    tests/EvviZa.Tests/bin/Debug/net48/EvviZa.Tests.dll -noshadow -appdomains denied
