#!/usr/bin/env bash
# Starts the local stand-ins (SQL Server over SQLite, the MyTSp web API, the mail catcher) in the
# background, each once, and waits until they answer. Data lives in .data/ (a fresh database is
# made from db/ when its file is missing). Usage: source scripts/standins.sh
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
DATA="${MYTSP_DATA:-$ROOT/.data}"
mkdir -p "$DATA/mail"
export MONO_IOMAP=all
wait_port() { for _ in $(seq 1 120); do (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null && return 0; sleep 0.5; done; echo "port $1 did not open" >&2; return 1; }
start_once() { # name port command...
  local name=$1 port=$2; shift 2
  if (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null; then return 0; fi
  nohup "$@" > "$DATA/$name.log" 2>&1 &
  wait_port "$port"
}
for p in stubs/SqlServer stubs/WebApi stubs/Smtp stubs/Vies; do
  [ -d "$ROOT/$p" ] && dotnet build -nologo -v q "$ROOT/$p" > "$DATA/build-$(basename $p).log" 2>&1 || true
done
[ -d "$ROOT/stubs/SqlServer" ] && start_once sqlserver 14330 dotnet "$ROOT/stubs/SqlServer/bin/Debug/SqlServer.dll" 14330 "$DATA" "$ROOT/db"
[ -d "$ROOT/stubs/WebApi" ] && start_once webapi 18080 dotnet "$ROOT/stubs/WebApi/bin/Debug/WebApi.dll" 18080 "$DATA" "$ROOT/db"
[ -d "$ROOT/stubs/Smtp" ] && start_once smtp 2525 dotnet "$ROOT/stubs/Smtp/bin/Debug/Smtp.dll" 2525 "$DATA/mail"
[ -d "$ROOT/stubs/Vies" ] && start_once vies 18090 dotnet "$ROOT/stubs/Vies/bin/Debug/Vies.dll" 18090 "$ROOT/stubs/Vies/companies.txt"
true
