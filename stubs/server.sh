#!/usr/bin/env bash
# Stand-in for the update server (https://updates.example/): zips each component folder of stubs/server/Server_Manager
# into Server_Manager/Name.zip and the banner images of stubs/server/Banner into Banner.zip, in the folder FOLDER,
# and serves that folder on 127.0.0.1:PORT with Python's own http.server until it is stopped.
# Usage: stubs/server.sh FOLDER PORT
set -euo pipefail
data=$(cd "$(dirname "$0")/server" && pwd)
www=$(mkdir -p "$1" && cd "$1" && pwd)
rm -rf "${www:?}"/*
mkdir -p "$www/Server_Manager"
cp "$data/Server_Manager/Komponenten.txt" "$www/Server_Manager/"
for dir in "$data"/Server_Manager/*/; do
  (cd "$dir" && python3 -m zipfile -c "$www/Server_Manager/$(basename "$dir").zip" *)
done
(cd "$data/Banner" && python3 -m zipfile -c "$www/Banner.zip" *)
exec python3 -m http.server --bind 127.0.0.1 --directory "$www" "$2"
