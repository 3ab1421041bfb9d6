#!/usr/bin/env bash
# Installs what is missing, builds the site, starts PostgreSQL with the schema and the host
# (Mono's ASP.NET behind nginx, on 127.0.0.1:$PORT, 8080 unless set), and prints the page's address.
set -euo pipefail
cd "$(dirname "$0")/.."
root=$PWD
port=${PORT:-8080}
fcgi=$((port + 1))

need=()
for package in mono-complete mono-fastcgi-server4 nginx-light postgresql llvm; do
    dpkg -s "$package" >/dev/null 2>&1 || need+=("$package")
done
command -v npm >/dev/null || need+=(npm)
command -v curl >/dev/null || need+=(curl)
if [ ${#need[@]} -gt 0 ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q "${need[@]}"
fi

(cd src && npm ci --no-audit --no-fund)
dotnet build src/App.vbproj -nologo -v q

read -r version cluster _ < <(pg_lsclusters -h)
pg_ctlcluster "$version" "$cluster" start 2>/dev/null || true
for _ in $(seq 30); do pg_isready -q -h localhost && break; sleep 1; done
su postgres -c "psql -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'payments'\"" | grep -q 1 ||
    su postgres -c "psql -qc \"CREATE ROLE payments LOGIN PASSWORD 'payments'\""
su postgres -c "psql -tAc \"SELECT 1 FROM pg_database WHERE datname = 'payments'\"" | grep -q 1 ||
    su postgres -c "createdb -O payments payments"
PGPASSWORD=payments psql -q -h localhost -U payments -d payments -f src/App_Data/schema.sql

mkdir -p host/run
[ -f host/run/nginx.pid ] && kill "$(cat host/run/nginx.pid)" 2>/dev/null || true
pkill -f "fastcgi-mono-server4.exe /applications=/:$root/src " || true
sleep 1
sed -e "s|@PORT@|$port|; s|@FCGI@|$fcgi|; s|@ROOT@|$root/src|" host/nginx.conf > host/run/nginx.conf
setsid nohup fastcgi-mono-server4 /applications=/:"$root/src" /socket=tcp:127.0.0.1:$fcgi > host/run/mono.log 2>&1 < /dev/null &
nginx -p "$root/host/run/" -c nginx.conf
for _ in $(seq 60); do curl -sf -o /dev/null "http://127.0.0.1:$port/Login.aspx" && break; sleep 1; done
echo "The page: http://127.0.0.1:$port/PP/OnlinePaymentSearch.aspx (sign in: http://127.0.0.1:$port/Login.aspx?hocode=H1)"
