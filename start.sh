#!/usr/bin/env bash
# Builds and starts Ayurveda Explorer under Mono, in the working folder run/, with the site
# stand-in as its proxy. Usage: ./start.sh [url]
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build -nologo -v q "$here/src/RENTARO.vbproj"
"$here/stubs/sites/with-sites.sh" "$here/run" mono "$here/src/bin/Debug/net48/RENTARO.exe" "$@"
