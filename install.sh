#!/usr/bin/env bash
# Installs from Debian what a new machine lacks to build, test and run the project: Mono (with
# Mono.Data.Sqlite and libgdiplus), Xvfb, sqlite3 and xdg-utils (which opens an exported sheet).
set -e
for command in mono xvfb-run xauth sqlite3 xdg-open; do
  command -v $command > /dev/null || missing=yes
done
if [ "$missing" = yes ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth sqlite3 xdg-utils
fi
