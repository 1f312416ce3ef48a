#!/bin/sh
# Starts the built HashX under Mono (under Xvfb when no display is set). Mono's Process.Start
# runs an address as a file found on PATH, so the browser stand-in is put there as
# https:/hashapp-home.example, in a temporary folder (git can't hold a path with a colon on Windows).
here=$(cd "$(dirname "$0")" && pwd)
links=$(mktemp -d)
mkdir "$links/https:"
cp "$here/browser.sh" "$links/https:/hashapp-home.example"
export PATH="$links:$PATH"
if [ -n "$DISPLAY" ]; then
    mono "$here/../src/bin/Debug/net48/HashX.exe"
else
    xvfb-run -a mono "$here/../src/bin/Debug/net48/HashX.exe"
fi
rm -rf "$links"
