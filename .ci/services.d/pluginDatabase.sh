# pluginDatabase tests: ODBC data sources (unixODBC + MariaDB Connector/ODBC) on the shared MariaDB of
# mariadb.sh, in the user DSN file $ODBCINI: XMLEXPORT (the XMLexport configuration store, by the name the
# plugin opens) and $PLUGINDATABASE_DSN (the database the tests export from), both on database testdb.
export ODBCINI=/tmp/pluginDatabase/odbc.ini PLUGINDATABASE_DSN=PLUGINDB058
if ! dpkg -s unixodbc odbc-mariadb >/dev/null 2>&1; then
  for i in 1 2 3; do
    { [ $i -gt 1 ] || apt-get update -qq; } && apt-get -o DPkg::Lock::Timeout=300 install -y -qq unixodbc odbc-mariadb >/dev/null 2>&1 && break
    sleep 5
  done
fi
mkdir -p /tmp/pluginDatabase
for dsn in XMLEXPORT $PLUGINDATABASE_DSN; do
  printf '[%s]\nDriver=MariaDB Unicode\nServer=%s\nPort=%s\nDatabase=%s\nUser=%s\nPassword=%s\n\n' \
    $dsn ${MYSQL_HOST:-127.0.0.1} ${MYSQL_PORT:-3306} ${MYSQL_DB:-testdb} ${MYSQL_USER:-test} ${MYSQL_PASSWORD:-test}
done > $ODBCINI
