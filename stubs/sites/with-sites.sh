#!/usr/bin/env bash
# Runs a command in a working folder laid out as the program expects (./C:/... under
# MONO_IOMAP=all), with the site stand-in (SiteServer) answering as the http_proxy.
# Usage: stubs/sites/with-sites.sh <working folder> <command...>
set -e
sites=$(cd "$(dirname "$0")" && pwd)
work=$1
shift
dotnet build -nologo -v q "$sites/SiteServer.vbproj"
for folder in "C:/TALLANIX/AE/cfg/plugins" "C:/Fabrikam/AE/cfg" "C:/VendorApp/AE/cfg" "C:/MAP IT/AE/cfg"; do
    mkdir -p "$work/$folder"
done
cp "$sites/../../src/no_display.html" "$work/C:/MAP IT/AE/cfg/"
port=${SITES_PORT:-18080}
mono "$sites/bin/Debug/net48/SiteServer.exe" "$sites/www" "$port" &
server=$!
trap 'kill $server' EXIT
for try in $(seq 50); do
    (echo > "/dev/tcp/localhost/$port") 2>/dev/null && break
    sleep 0.2
done
cd "$work"
export MONO_IOMAP=all http_proxy=http://localhost:$port/
"$@"
