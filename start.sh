#!/usr/bin/env bash
# Starts the program under Mono against the SQL Server stand-in (see the README).
set -euo pipefail
cd "$(dirname "$0")"
port=${SMS_PORT:-14330}
dotnet build SeafoodManagementSystem.slnx -nologo -v q
mkdir -p data
scripts=()
if [ ! -e data/seafood.db ]; then scripts=(src/Schema.sql $(ls data/*.sql 2>/dev/null || true)); fi
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll "$port" data/seafood.db "${scripts[@]}" &
server=$!
trap 'kill $server 2>/dev/null || true' EXIT
sleep 2

settings="/usr/share/Northwind Traders/Seafood Management System/settings.xml"
connection="Data Source=127.0.0.1,$port;Initial Catalog=SeafoodManagementSystem;User ID=sa;Password=local"
mkdir -p "$(dirname "$settings")"
if [ -e "$settings" ]; then
  sed -i "s#<ConnectionString>.*</ConnectionString>#<ConnectionString>$connection</ConnectionString>#" "$settings"
else
  printf '<?xml version="1.0"?>\n<SettingsStore>\n  <ConnectionString>%s</ConnectionString>\n</SettingsStore>\n' "$connection" > "$settings"
fi
cp "$settings" "$(dirname "$settings")/settings_backup.xml"

MONO_IOMAP=all mono src/bin/Debug/net48/SeafoodManagementSystem.exe
