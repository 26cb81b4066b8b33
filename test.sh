#!/usr/bin/env bash
# On a clean checkout: installs what the machine lacks, builds and starts the site anew (start.sh --fresh),
# runs the tests against it, then stops it.
set -euo pipefail
cd "$(dirname "$0")"
missing=$(for p in mono-devel mono-fastcgi-server4 libmono-system-web-extensions4.0-cil nginx-light postgresql curl; do
    dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi
trap './start.sh --stop' EXIT
./start.sh --fresh
dotnet test tests
