#!/bin/bash
# Starts what the program and its tests talk to, in the background: PostgreSQL (Debian's cluster), the SQL
# Server stand-in (stubs/SqlServer) on 127.0.0.1 and the SMTP receiver (stubs/SmtpServer). Each pid goes to
# $CXC_TRABAJO/<name>.pid. Settings: CXC_SQLSERVER (127.0.0.1,<port>), CXC_SQLPASSWORD, CXC_SMTP_PUERTO,
# CXC_CORREO (where received mail is stored), CXC_DATOS (the SQL Server data folder: the program's
# <drive>\SierraBD\Cxc, where <drive> is the first two characters of the folder the program runs in).
set -euo pipefail
cd "$(dirname "$0")/.."
CXC_TRABAJO=${CXC_TRABAJO:-$(mktemp -d)}
CXC_SQLSERVER=${CXC_SQLSERVER:-127.0.0.1,1433}
PUERTO=${CXC_SQLSERVER##*,}
[ "$PUERTO" = "$CXC_SQLSERVER" ] && PUERTO=1433
mkdir -p "$CXC_TRABAJO" "${CXC_CORREO:=$CXC_TRABAJO/correo}"

if ! pg_lsclusters -h | grep -q online; then
  VER=$(pg_lsclusters -h | awk 'NR==1{print $1}')
  if [ -z "$VER" ]; then VER=$(ls /usr/lib/postgresql | sort -n | tail -1); pg_createcluster "$VER" main; fi
  pg_ctlcluster "$VER" main start
fi

# The stand-in reaches PostgreSQL through its unix socket as the user running it: that role must exist.
ROL=$(id -un)
if [ "$ROL" != postgres ] && ! runuser -u postgres -- psql -tAc "SELECT 1 FROM pg_roles WHERE rolname='$ROL'" | grep -q 1; then
  runuser -u postgres -- psql -qc "CREATE ROLE \"$ROL\" SUPERUSER LOGIN"
fi

espera() { for i in $(seq 1 100); do (exec 3<>/dev/tcp/127.0.0.1/$1) 2>/dev/null && return 0; sleep 0.2; done; echo "no answer on port $1" >&2; return 1; }

dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll --port "$PUERTO" --password "${CXC_SQLPASSWORD:-Cxc.Prueba1}" --data "${CXC_DATOS:-$(pwd | cut -c1-2)/SierraBD/Cxc}" > "$CXC_TRABAJO/sqlserver.log" 2>&1 &
echo $! > "$CXC_TRABAJO/sqlserver.pid"
dotnet stubs/SmtpServer/bin/Debug/net10.0/SmtpServer.dll --port "${CXC_SMTP_PUERTO:-2525}" --dir "$CXC_CORREO" > "$CXC_TRABAJO/smtp.log" 2>&1 &
echo $! > "$CXC_TRABAJO/smtp.pid"
espera "$PUERTO"
espera "${CXC_SMTP_PUERTO:-2525}"
