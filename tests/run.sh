#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs the tests under Xvfb.
# Prints a closing line "N passed, N failed, N skipped"; exits non-zero on a failure.
set -e
cd "$(dirname "$0")/.."
dotnet build -c Release stubs/radio/radio.vbproj -v q -nologo
dotnet build -c Release tests/WinA4P.Tests.vbproj -v q -nologo
mkdir -p stubs/ptyserial/bin
gcc -shared -fPIC -O2 -o stubs/ptyserial/bin/ptyioctl.so stubs/ptyserial/ptyioctl.c -ldl
set +e
LD_PRELOAD="$PWD/stubs/ptyserial/bin/ptyioctl.so" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
  tests/bin/Release/net48/WinA4P.Tests.dll -parallel none -xml test-results.xml
rc=$?
sed -n 's/.*<assembly .* passed="\([0-9]*\)" failed="\([0-9]*\)" skipped="\([0-9]*\)".*/\1 passed, \2 failed, \3 skipped/p' test-results.xml
exit $rc
