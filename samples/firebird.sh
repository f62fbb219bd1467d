# Sourced by the sample scripts: creates Firebird databases on the local server as SYSDBA, with the
# password that the server updater uses (AppVar.sSysDBConnUserPW).
db_password=$(sed -n 's/.*sSysDBConnUserPW As String = "\(.*\)".*/\1/p' "$root/002_PelteBex/src/AppVar.vb")

# create_database FILE [SQL FILE ...]: a new database FILE, then the SQL files run in it.
create_database() {
  local file=$1; shift
  rm -f "$file"
  { echo "CREATE DATABASE '127.0.0.1/3050:$file' USER 'SYSDBA' PASSWORD '$db_password' DEFAULT CHARACTER SET UNICODE_FSS;"
    cat "$@" </dev/null; } | isql-fb -q -b
}
