# Shared MariaDB for the tests that need one (pluginDatabase, remote control, ...): mariadb-server on
# 127.0.0.1:3306 with a database testdb and a user test/test that holds all rights on it.
export MYSQL_HOST=127.0.0.1 MYSQL_PORT=3306 MYSQL_USER=test MYSQL_PASSWORD=test MYSQL_DB=testdb
if ! command -v mysqld_safe >/dev/null 2>&1; then
  for i in 1 2 3; do
    { [ $i -gt 1 ] || apt-get update -qq; } && apt-get -o DPkg::Lock::Timeout=300 install -y -qq mariadb-server mariadb-client >/dev/null 2>&1 && break
    sleep 5
  done
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/3306) 2>/dev/null; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql --datadir=/var/lib/mysql --skip-test-db >/dev/null 2>&1
  mysqld_safe --user=mysql --bind-address=127.0.0.1 --port=3306 >/dev/null 2>&1 &
  CI_STOP+=("env -u MYSQL_HOST mysqladmin -uroot shutdown")
  for i in $(seq 1 60); do (exec 3<>/dev/tcp/127.0.0.1/3306) 2>/dev/null && break; sleep 0.5; done
fi
for i in $(seq 1 20); do
  env -u MYSQL_HOST mysql -uroot -e "CREATE DATABASE IF NOT EXISTS testdb;
    CREATE USER IF NOT EXISTS 'test'@'localhost' IDENTIFIED BY 'test'; CREATE USER IF NOT EXISTS 'test'@'%' IDENTIFIED BY 'test';
    GRANT ALL PRIVILEGES ON testdb.* TO 'test'@'localhost'; GRANT ALL PRIVILEGES ON testdb.* TO 'test'@'%';" 2>/dev/null && break
  sleep 0.5
done
