#!/usr/bin/env bash
# Starts the updater against the stand-ins: builds it, copies the sample installed tree (stubs/Server_Manager) into
# run/C:/Server_Manager, serves the stand-in update server (stubs/server.sh) on 127.0.0.1, points the program's
# settings at it through its .exe.config and starts it with mono in run/ (on a virtual display where none is set).
# The server stops when the program ends.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
run=$root/run
port=18451
dotnet build "$root/src" -nologo -v q
rm -rf "$run"
mkdir -p "$run/C:" "$run/app"
cp -r "$root/stubs/Server_Manager" "$run/C:/"
cp -r "$root/src/bin/Debug/net48/." "$run/app/"
sed -i "s#https://updates.example/#http://127.0.0.1:$port/#; s#<value>www.google.de</value>#<value>127.0.0.1</value>#" "$run/app/ServerManagerUpdater.exe.config"
bash "$root/stubs/server.sh" "$run/www" "$port" > "$run/server.log" 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
until (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; do sleep 0.2; done
cd "$run"
if [ -n "${DISPLAY:-}" ]; then
  mono app/ServerManagerUpdater.exe
else
  xvfb-run -a mono app/ServerManagerUpdater.exe
fi
