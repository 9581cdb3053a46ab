#!/bin/bash
# Installs what is missing (Debian packages), builds the solution and runs the tests under Mono and Xvfb.
set -eo pipefail
cd "$(dirname "$0")/.."
need=""
for p in mono-complete gcc xvfb xauth libtaoframework-opengl3.0-cil libgl1-mesa-dri; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi
dotnet build SteelConnections.sln
cd tests/bin/Debug
out=$(mktemp)
rc=0
timeout 2400 xvfb-run -a env MONO_IOMAP=all mono xunit.console.exe Tests.dll -noappdomain -parallel none "$@" 2>&1 | tee "$out" || rc=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" | tail -1 |
  { read -r t e f s && echo "$((t - e - f - s)) passed, $((e + f)) failed, $s skipped"; }
rm -f "$out"
exit $rc
