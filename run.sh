#!/usr/bin/env bash
# Builds DietaryBurdenCalculator if needed, creates its substance database on the first start
# (where HauptForm.LoadDatabases reads it; an existing one is left alone) and starts it under Mono.
set -e
cd "$(dirname "$0")"
dotnet build src/DietaryBurdenCalculator.vbproj -v q -nologo > /dev/null
data="${XDG_CONFIG_HOME:-$HOME/.config}/DietaryBurdenCalculator/DietaryBurdenCalculator/Data"
if [ ! -f "$data/DietaryBurdenCalculator.sqlite" ]; then
  mkdir -p "$data"
  sqlite3 "$data/DietaryBurdenCalculator.sqlite" < src/DietaryBurdenCalculator.sql
fi
MONO_IOMAP=all exec mono src/bin/Debug/net48/DietaryBurdenCalculator.exe "$@"
