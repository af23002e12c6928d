#!/usr/bin/env bash
# Installs what the page needs on Debian (as root): Mono's ASP.NET FastCGI host, nginx, PostgreSQL, the mail
# server, and the page's client scripts from npm; creates the database's role and database.
set -euo pipefail
cd "$(dirname "$0")/.."

export DEBIAN_FRONTEND=noninteractive
apt-get update -q
apt-get install -y -q --no-install-recommends mono-runtime mono-fastcgi-server4 libmono-system-web-extensions4.0-cil \
    nginx postgresql python3-aiosmtpd curl

(cd src && npm ci --no-audit --no-fund)

service postgresql start
su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL'
SELECT 'CREATE ROLE cas LOGIN PASSWORD ''cas''' WHERE NOT EXISTS (SELECT FROM pg_roles WHERE rolname = 'cas') \gexec
SELECT 'CREATE DATABASE cas OWNER cas' WHERE NOT EXISTS (SELECT FROM pg_database WHERE datname = 'cas') \gexec
SQL
