# Sourced by the sample scripts: creates Firebird databases on the local server as SYSDBA, with the
# password that the server updater uses (its setting SysDBConnUserPW).

# setting KEY: the value of the server updater's setting KEY (appSettings of 002_PelteBex/src/App.config).
setting() {
  /usr/bin/python3 -c 'import sys, xml.etree.ElementTree as T; print(T.parse(sys.argv[1]).find("appSettings/add[@key=\"%s\"]" % sys.argv[2]).get("value"))' "$root/002_PelteBex/src/App.config" "$1"
}
db_password=$(setting SysDBConnUserPW)

# create_database FILE [SQL FILE ...]: a new database FILE, then the SQL files run in it.
create_database() {
  local file=$1; shift
  rm -f "$file"
  { echo "CREATE DATABASE '127.0.0.1/3050:$file' USER 'SYSDBA' PASSWORD '$db_password' DEFAULT CHARACTER SET UNICODE_FSS;"
    cat "$@" </dev/null; } | isql-fb -q -b
}
