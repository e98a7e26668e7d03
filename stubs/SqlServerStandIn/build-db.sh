#!/usr/bin/env bash
# Builds the metadata database stand-in stubs/data/metadata.sqlite from 003's Metadata/Schema.sql
# and stubs/data/metadata-seed.sql (sqlite3 CLI, Debian package sqlite3). Rebuilds only when a
# source is newer than the file; the file is built aside and moved in place.
set -euo pipefail
root=$(cd "$(dirname "$0")/../.." && pwd)
db=$root/stubs/data/metadata.sqlite
schema=$root/003_CaltaToEnvironmentOSIPDataLibrar/src/Metadata/Schema.sql
seed=$root/stubs/data/metadata-seed.sql
[ -f "$db" ] && [ "$db" -nt "$schema" ] && [ -z "$(find "$root/stubs/data" -maxdepth 1 -name 'metadata-*.sql' -newer "$db")" ] && exit 0
rm -f "$db.new"
cat "$schema" "$seed" "$root"/stubs/data/metadata-views-*.sql | sqlite3 -bail "$db.new"
mv -f "$db.new" "$db"
