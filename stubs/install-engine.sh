#!/usr/bin/env bash
# Registers the Access database engine stand-in (stubs/OleDb, compiled into Collec) the way the
# real engine's installer does: the program looks for these two keys under LocalMachine
# (src/Accueil.vb) before it opens the database. Mono keeps LocalMachine in this folder, one
# lower-case folder per key. Run as root.
set -euo pipefail
root=/etc/mono/registry/LocalMachine
for key in "software/microsoft/office/14.0/access connectivity engine/engines/ace" \
           "software/odbc/odbcinst.ini/microsoft access driver (*.mdb, *.accdb)"; do
    mkdir -p "$root/$key"
    [ -f "$root/$key/values.xml" ] || echo '<values></values>' > "$root/$key/values.xml"
done
