#!/usr/bin/env bash
# Starts what the program talks to: MariaDB (loading db/ when its databases are missing) and the
# SQL Server stand-in of stubs/SqlServerStandIn on 127.0.0.1:14330. Safe to run again.
set -euo pipefail
cd "$(dirname "$0")"

if ! mariadb -e "SELECT 1" >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe >/tmp/mysqld.log 2>&1 &)
  for i in $(seq 1 60); do mariadb -e "SELECT 1" >/dev/null 2>&1 && break; sleep 1; done
fi
if [ "${1:-}" = "--recarga" ] || ! mariadb -e "USE dorraRio" >/dev/null 2>&1; then
  db/carga.sh
  # The stand-in keeps the procedures' parameters it has seen: a reload starts it again.
  if pkill -f SqlServerStandIn.dll; then sleep 2; fi
fi

if ! (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null; then
  dotnet build stubs/SqlServerStandIn -c Release -nologo -v q
  (nohup dotnet stubs/SqlServerStandIn/bin/Release/net10.0/SqlServerStandIn.dll >/tmp/standin.log 2>&1 &)
  for i in $(seq 1 30); do (exec 3<>/dev/tcp/127.0.0.1/14330) 2>/dev/null && break; sleep 1; done
fi
