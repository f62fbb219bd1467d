#!/usr/bin/env bash
# Makes the folder DIR a sample clinic server: the server updater PelteBex with its configuration, the
# stand-ins for the clinic server and the server settings program, the sample server files
# (samples/Server) and client files (samples/ClinicServer/ClientUpdatePath), and the Firebird databases
# Database/CLINIC.DB (schema 002_PelteBex/src/Database/CLINIC.sql, data samples/server-data.sql) and
# Database/FILE.DB. Needs the build and a running Firebird server (bash .ci/services).
# Usage: samples/make-server.sh DIR
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
mkdir -p "$1"
dir=$(cd "$1" && pwd)
bin=bin/${CONFIGURATION:-Debug}/net48
for part in 002_PelteBex/src stubs/ClinicServer stubs/ServerSetting; do
  cp -r "$root/$part/$bin/." "$dir/"
done
cp -r "$root/samples/Server/." "$root/samples/ClinicServer/ClientUpdatePath" "$dir/"
mkdir -p "$dir/Database"
source "$root/samples/firebird.sh"
create_database "$dir/Database/CLINIC.DB" "$root/002_PelteBex/src/Database/CLINIC.sql" "$root/samples/server-data.sql"
create_database "$dir/Database/FILE.DB"

# Firebird on Linux takes "\" in a database path literally: the path the updater builds for a database,
# "DIR\Database\CLINIC.DB", is a file named "NAME\Database\CLINIC.DB" in DIR's parent. A link of that
# name leads to the real file; so does one for the seed database of the sample patch.
version=$(sed -n 's|.*<PatchVersion>\(.*\)</PatchVersion>.*|\1|p' "$root/samples/Patch/patchinfo.xml")
ln -sfn "$dir/Database/CLINIC.DB" "$dir\\Database\\CLINIC.DB"
ln -sfn "$dir/Seed/$version/Server/Database/CLINIC.DB" "$dir\\Seed\\$version\\Server\\Database\\CLINIC.DB"
