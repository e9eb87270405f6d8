#!/usr/bin/env bash
# Starts RalsaVel under Mono. Where no database is at the program's default location yet, it is
# created there from src/TradeMaster.sql first, as an installer would.
set -euo pipefail
cd "$(dirname "$0")"
exe=src/bin/Release/net48/RalsaVel.exe
[ -f "$exe" ] || dotnet build RalsaVel.sln -c Release
data="${XDG_DATA_HOME:-$HOME/.local/share}/Fabrikam Research/RalsaVel"
if [ ! -f "$data/TradeMaster.mdb" ]; then
  mkdir -p "$data"
  sqlite3 "$data/TradeMaster.mdb" < src/TradeMaster.sql
fi
export MONO_IOMAP=all
export RALSAVEL_PRICEDATA="${RALSAVEL_PRICEDATA:-$PWD/stubs/PriceData}"
if [ -n "${DISPLAY:-}" ]; then
  exec mono "$exe" "$@"
else
  exec xvfb-run -a mono "$exe" "$@"
fi
