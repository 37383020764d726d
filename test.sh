#!/usr/bin/env bash
# The test command of the README: installs what is missing, starts the database stand-in, builds and
# runs every test.
set -e
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v mariadbd >/dev/null; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-devel xvfb mariadb-server >/dev/null
fi
bash stubs/db.sh
if [ -z "$DISPLAY" ]; then
  Xvfb :99 -screen 0 1280x900x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  sleep 1
fi
MONO_IOMAP=all dotnet test congress.slnx
