#!/usr/bin/env bash
# Installs what the site and its tests need from Debian's packages (run as root): PostgreSQL,
# Mono with ASP.NET and its FastCGI server, nginx, and the jQuery libraries the page loads.
set -euo pipefail
export DEBIAN_FRONTEND=noninteractive
apt-get update -q
apt-get install -y -q --no-install-recommends postgresql nginx-light mono-runtime mono-fastcgi-server4 \
    libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil libmono-system-data4.0-cil \
    ca-certificates-mono curl libjs-jquery libjs-jquery-ui libjs-jquery-ui-theme-cupertino
