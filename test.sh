#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, and runs the tests under Mono and Xvfb
# in a fresh working folder (tests/work), with the site stand-in as the proxy.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build -nologo -v q "$here/tests/RENTARO.Tests.vbproj"
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
rm -rf "$here/tests/work"
export XDG_CONFIG_HOME="$here/tests/work/config"
"$here/stubs/sites/with-sites.sh" "$here/tests/work" xvfb-run -a mono \
    "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
    "$here/tests/bin/Debug/net48/RENTARO.Tests.dll" -noappdomain "$@"
