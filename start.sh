#!/usr/bin/env bash
# Starts the reminder with its stand-ins: Xvfb when there is no DISPLAY, the block explorer
# stand-in on a chain file, then the program from the working folder work/, which holds the wallet
# stand-in. Usage: ./start.sh [CHAINFILE] [PORT]. A missing chain file gets ten blocks ending now.
set -e
root=$(cd "$(dirname "$0")" && pwd)
out=bin/Debug/net48
chain=$(realpath "${1:-$root/chain.txt}")
port=${2:-8731}
for project in src stubs/mono-webkit stubs/BlockExplorer stubs/popcoin-qt; do
  dotnet build -v q --nologo -clp:ErrorsOnly "$root/$project"
done
if [ ! -f "$chain" ]; then
  now=$(date +%s)
  for i in $(seq 0 9); do echo "$((57992 + i)) $(date -d @$((now - 540 + 60 * i)) '+%F %T')"; done > "$chain"
fi
display=()
[ -n "$DISPLAY" ] || display=(xvfb-run -a -s "-screen 0 1024x768x24")
mono "$root/stubs/BlockExplorer/$out/BlockExplorer.exe" "$port" "$chain" &
trap "kill $!" EXIT
mkdir -p "$root/work"
cp "$root/stubs/popcoin-qt/$out/popcoin-qt.exe" "$root/work/"
cd "$root/work"
MONO_BROWSER_ENGINE=webkit MONO_PATH="$root/stubs/mono-webkit/$out" http_proxy=http://127.0.0.1:$port \
  "${display[@]}" mono "$root/src/$out/EpicPopReminder.exe"
