#!/usr/bin/env bash
# Starts EDC3 against the stand-in data sites: python3's http.server on 127.0.0.1:8765 serves a copy
# of stubs/www with the day-ahead file under today's and tomorrow's names, and stubs/EDC3.config is
# put beside EDC3.exe. Needs a display (on a machine without one: xvfb-run -a bash stubs/start.sh).
set -e
cd "$(dirname "$0")/.."
dotnet build src
site=$(mktemp -d)
cp stubs/www/* "$site"
for day in today tomorrow; do cp "$site/dayahead.csv" "$site/$(date -d $day +%Y%m%d)-da.csv"; done
python3 -m http.server 8765 --bind 127.0.0.1 --directory "$site" >/dev/null 2>&1 &
trap 'kill $!; rm -rf "$site"' EXIT
cp stubs/EDC3.config src/bin/Debug/net48/
cd src/bin/Debug/net48
MONO_IOMAP=all mono EDC3.exe
