#!/bin/sh
# Makes the sample Pastel Partner company for runs and tests of the Pervasive stand-in, from the
# data in sample/ (the expected figures are in sample/README.md). In FOLDER it writes
# ACCBATCH.DAT (empty: the program only looks for it), Acctxrep.DAT (the tax box layout, from
# sample/Acctxrep.txt) and company.db3 (the company's tables, from sample/company.sql).
# Usage: make-sample-company.sh FOLDER
set -e
[ $# -eq 1 ] || { echo "usage: $0 FOLDER" >&2; exit 1; }
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1"
cd "$1"
rm -f ACCBATCH.DAT Acctxrep.DAT company.db3
: > ACCBATCH.DAT
# Acctxrep.DAT: 90 records of 99 one-byte cells and 2 spare bytes; a cell holds a tax box number.
head -c 9090 /dev/zero > Acctxrep.DAT
sed 's/#.*//' "$here/sample/Acctxrep.txt" | while read -r record cell box; do
  [ -n "$box" ] || continue
  printf "$(printf '\\%03o' "$box")" | dd of=Acctxrep.DAT bs=1 seek=$(( (record - 1) * 101 + cell - 1 )) conv=notrunc status=none
done
# The tables with numbered columns are made here; company.sql makes the others and fills them all.
cols() { for i in $(seq -w "$2" "$3"); do printf ', %s%s %s' "$1" "$i" "$4"; done; }
tax="$(cols TaxPercent 1 99 'INTEGER DEFAULT 0')$(cols TaxBoxOption 1 32 'INTEGER DEFAULT 0')$(cols TaxBoxFormula 1 32 "TEXT DEFAULT ''")$(cols WithHoldingTax 1 80 "TEXT DEFAULT ''")"
desc="$(cols TaxDesc 1 99 "TEXT DEFAULT ''")$(cols TaxBoxDesc 1 32 "TEXT DEFAULT ''")"
{
  echo "CREATE TABLE LedgerParameters (coName TEXT$(cols PerStartThis 1 12 DATE)$(cols PerEndThis 1 12 DATE));"
  echo "CREATE TABLE TaxParameters (${tax#, });"
  echo "CREATE TABLE TaxDescription (${desc#, });"
  cat "$here/sample/company.sql"
} | sqlite3 -bail company.db3
pwd
