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
dotnet test congress.slnx
