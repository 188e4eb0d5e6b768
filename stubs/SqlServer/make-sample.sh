#!/bin/sh
# Makes the sample Pastel Evolution company for the SQL Server stand-in from EvolutionSample.sql:
#   sh make-sample.sh FOLDER [SERVER] [DATABASE]   ->  FOLDER/SERVER/DATABASE.db3 (defaults localhost, EvoSample)
# FOLDER is the one that the config's SqlServerStandInFolder names. Needs sqlite3.
set -e
dir="$1/${2:-localhost}"
db="$dir/${3:-EvoSample}.db3"
mkdir -p "$dir"
rm -f "$db"
sqlite3 "$db" < "$(dirname "$0")/EvolutionSample.sql"
echo "$db"
