#!/usr/bin/env bash
# Builds the sample patch into the folder OUT: patchinfo.xml and welleren.zip, which holds
# <version>/Server (the files of the server folder SERVER, made by make-server.sh, but for Obsolete.txt,
# which the patch no longer has, and with the changed and new files of samples/Patch/<version>/Server),
# <version>/Server/Database/CLINIC.DB (the seed database: schema and samples/Patch/seed.sql) and
# <version>/PatchInfo (UpdateProfile.xml and the SQL scripts). Needs a running Firebird server.
# Usage: samples/make-patch.sh SERVER OUT
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
server=$(cd "$1" && pwd)
mkdir -p "$2"
out=$(cd "$2" && pwd)
version=$(sed -n 's|.*<PatchVersion>\(.*\)</PatchVersion>.*|\1|p' "$root/samples/Patch/patchinfo.xml")
work=$(mktemp -d)
trap 'rm -rf "$work"' EXIT

mkdir -p "$work/$version/Server/Database"
(cd "$server" && find . -maxdepth 1 -type f ! -name 'Obsolete.txt' -exec cp {} "$work/$version/Server/" \;)
cp -r "$root/samples/Patch/$version/." "$work/$version/"
source "$root/samples/firebird.sh"
create_database "$work/$version/Server/Database/CLINIC.DB" "$root/002_PelteBex/src/Database/CLINIC.sql" "$root/samples/Patch/seed.sql"

cp "$root/samples/Patch/patchinfo.xml" "$out/patchinfo.xml"
rm -f "$out/welleren.zip"
(cd "$work" && /usr/bin/python3 -c '
import os, sys, zipfile
with zipfile.ZipFile(sys.argv[1], "w", zipfile.ZIP_DEFLATED) as z:
    for folder, dirs, files in os.walk(sys.argv[2]):
        for name in sorted(files):
            z.write(os.path.join(folder, name))
' "$out/welleren.zip" "$version")
