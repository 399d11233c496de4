#!/usr/bin/env bash
# Start command. Stand-in for both download hosts: python3's own http.server on 127.0.0.1,
# serving sample archives that this script builds. The built LandaTix.exe.config is pointed at
# them, and the program runs from a working folder outside src/ (the first argument).
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
work=${1:-/tmp/landatix}
port=${PORT:-8765}
bin=$root/src/bin/Debug/net48
dotnet build "$root/src/LandaTix.vbproj"
mkdir -p "$work/host/resources/resources/sample" "$work/host/server"
echo "sample resource" > "$work/host/resources/resources/sample/fxmanifest.lua"
echo "sample server" > "$work/host/server/server.cfg"
(cd "$work/host/resources" && python3 -m zipfile -c ../resources.zip resources)
(cd "$work/host/server" && python3 -m zipfile -c ../server.zip server.cfg)
url=http://127.0.0.1:$port
sed -i -e "s#\"ResourcesUrl\" value=\"[^\"]*\"#\"ResourcesUrl\" value=\"$url/resources.zip\"#" \
  -e "s#\"ServerUrl\" value=\"[^\"]*\"#\"ServerUrl\" value=\"$url/server.zip\"#" "$bin/LandaTix.exe.config"
python3 -m http.server "$port" --bind 127.0.0.1 --directory "$work/host" &
trap "kill $!" EXIT
cd "$work" && mono "$bin/LandaTix.exe"
