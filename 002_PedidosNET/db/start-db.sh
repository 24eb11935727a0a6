#!/bin/bash
# Local MariaDB for PedidosNET (run as root): install/configure/start the server, set root's
# password, recreate ped_demo from schema.sql + demo.sql, write the ODBC driver key for Mono.
set -e
cd "$(dirname "$0")"
PW='<MYSQL_PASSWORD>'

if ! command -v mariadbd >/dev/null; then
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mariadb-server
fi

cat > /etc/mysql/mariadb.conf.d/99-pedidos.cnf <<'EOF'
[mysqld]
lower_case_table_names = 1
bind-address = 127.0.0.1
port = 3306
skip-name-resolve
EOF

alive() { mariadb-admin ping >/dev/null 2>&1; }
if alive && [ "$(mariadb -N -e 'SELECT CONCAT(@@lower_case_table_names,@@skip_name_resolve,@@port,@@bind_address)')" != "113306127.0.0.1" ]; then
  mariadb-admin shutdown
  while alive; do sleep 1; done
fi
if ! alive; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql >/dev/null
  # The server must not keep a caller's open files (such as a lock) past this script.
  (for fd in /proc/$BASHPID/fd/*; do n=${fd##*/}; [ "$n" -gt 2 ] && eval "exec $n>&-"; done; exec setsid mysqld_safe) </dev/null >/dev/null 2>&1 &
  for i in $(seq 60); do alive && break; sleep 1; done
  alive || { echo "MariaDB did not start" >&2; exit 1; }
fi

# Socket login as root keeps working (unix_socket); TCP 127.0.0.1 uses the password.
mariadb <<EOF
ALTER USER root@localhost IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('$PW');
CREATE USER IF NOT EXISTS root@'127.0.0.1' IDENTIFIED BY '$PW';
ALTER USER root@'127.0.0.1' IDENTIFIED BY '$PW';
GRANT ALL PRIVILEGES ON *.* TO root@'127.0.0.1' WITH GRANT OPTION;
DROP DATABASE IF EXISTS ped_demo;
CREATE DATABASE ped_demo CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
EOF
mariadb ped_demo < schema.sql
mariadb ped_demo < demo.sql

# HKLM\SOFTWARE\ODBC\ODBCINST.INI\MySQL ODBC 5.1 Driver, value Driver (read by ModAdo.VerificarDriverMySQL).
K='/etc/mono/registry/LocalMachine/software/odbc/odbcinst.ini/mysql odbc 5.1 driver'
mkdir -p "$K"
cat > "$K/values.xml" <<'EOF'
<values>
<value name="Driver"
type="string">/usr/lib/x86_64-linux-gnu/odbc/libmyodbc5.so</value>
</values>
EOF
echo "ped_demo ready on 127.0.0.1:3306"
