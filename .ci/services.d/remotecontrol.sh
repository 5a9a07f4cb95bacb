# Remote-control tests (043 wcfRemoteControl hosted by 012 quavinorrc): the table rc043_items in the shared
# MariaDB database of mariadb.sh, for the remote query on a MYSQL preset. The tests start the service
# themselves, on 127.0.0.1:$RC043_PORT.
export RC043_PORT=18012
for i in $(seq 1 20); do
  mysql -h${MYSQL_HOST:-127.0.0.1} -P${MYSQL_PORT:-3306} -u${MYSQL_USER:-test} -p${MYSQL_PASSWORD:-test} ${MYSQL_DB:-testdb} -e "
    CREATE TABLE IF NOT EXISTS rc043_items (id INT PRIMARY KEY, name VARCHAR(50));
    INSERT IGNORE INTO rc043_items VALUES (1, 'alpha'), (2, 'beta'), (3, 'gamma');" 2>/dev/null && break
  sleep 0.5
done
