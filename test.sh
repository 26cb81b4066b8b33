#!/usr/bin/env bash
# On a clean checkout: installs what the machine lacks (Debian's packages, the site's npm packages), builds and starts
# the site anew (start.sh --fresh), runs the tests against it, then stops it.
set -euo pipefail
cd "$(dirname "$0")"
missing=$(for p in mono-devel mono-fastcgi-server4 libmono-system-web-extensions4.0-cil nginx-light postgresql curl \
    chromium chromium-driver; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done; command -v npm >/dev/null || echo npm)
if [ -n "$missing" ]; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $missing
fi
(cd src && npm ci --no-audit --no-fund)
trap './start.sh --stop' EXIT
./start.sh --fresh
dotnet test tests
