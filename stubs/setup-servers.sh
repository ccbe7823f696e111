#!/bin/bash
# Stand-in servers for Ixtelix CES on this machine: MariaDB answers for SQL Server,
# its ODBC driver registered under the driver name 'SQL Server'; CUPS with a CUPS-PDF
# printer answers for the printer.
# Admin login: sa / Ces-Admin1 on 127.0.0.1:3306 (sql_mode has ANSI_QUOTES).
# Printer queue: PDF (default). Output goes where "Out" in /etc/cups/cups-pdf.conf says:
# ${HOME}/PDF of the submitting user (root: /root/PDF), anonymous jobs /var/spool/cups-pdf/ANONYMOUS.
# Idempotent; run as root, without systemd. Usage: sudo stubs/setup-servers.sh
set -euo pipefail
export DEBIAN_FRONTEND=noninteractive
die() { echo "setup-servers: $*" >&2; exit 1; }
[ "$(id -u)" = 0 ] || die "must run as root"

# 1. Packages (skipped when all are installed already)
PKGS="mariadb-server mariadb-client odbc-mariadb unixodbc cups cups-client printer-driver-cups-pdf"
missing=""
for p in $PKGS; do
  dpkg -s "$p" 2>/dev/null | grep -q '^Status: install ok installed' || missing="$missing $p"
done
if [ -n "$missing" ]; then
  APT="apt-get -qq -y -o DPkg::Lock::Timeout=600"
  $APT update || die "apt-get update failed"
  apt-cache show printer-driver-cups-pdf >/dev/null 2>&1 || missing="${missing/printer-driver-cups-pdf/cups-pdf}"
  $APT install --no-install-recommends $missing >/dev/null || die "apt-get install failed:$missing"
fi

# 2. MariaDB on 127.0.0.1 with ANSI_QUOTES; restart only when the drop-in changed
CNF=/etc/mysql/mariadb.conf.d/99-ces.cnf
NEW="[mysqld]
bind-address = 127.0.0.1
port         = 3306
sql_mode     = ANSI_QUOTES,STRICT_TRANS_TABLES,ERROR_FOR_DIVISION_BY_ZERO,NO_AUTO_CREATE_USER,NO_ENGINE_SUBSTITUTION"
if [ "$(cat "$CNF" 2>/dev/null)" != "$NEW" ]; then
  echo "$NEW" > "$CNF"
  mariadb-admin ping >/dev/null 2>&1 && { service mariadb stop >/dev/null || die "cannot stop mariadb"; }
fi
mariadb-admin ping >/dev/null 2>&1 || service mariadb start >/dev/null || die "cannot start mariadb"
for i in $(seq 30); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
mariadb-admin ping >/dev/null 2>&1 || die "mariadb does not answer"
for h in localhost 127.0.0.1 %; do
  mariadb -e "CREATE USER IF NOT EXISTS 'sa'@'$h' IDENTIFIED BY 'Ces-Admin1';
    ALTER USER 'sa'@'$h' IDENTIFIED BY 'Ces-Admin1';
    GRANT ALL PRIVILEGES ON *.* TO 'sa'@'$h' WITH GRANT OPTION;" || die "cannot create user sa@$h"
done

# 3. ODBC driver named 'SQL Server' -> MariaDB Connector/ODBC (section rewritten, never doubled)
LIB=$(dpkg -L odbc-mariadb | grep -m1 '/libmaodbc\.so$') || die "libmaodbc.so not found"
INI=/etc/odbcinst.ini; touch "$INI"
awk '/^\[/{skip=($0=="[SQL Server]")} !skip' "$INI" > "$INI.tmp"
printf '[SQL Server]\nDescription = MariaDB Connector/ODBC standing in for SQL Server\nDriver = %s\n' "$LIB" >> "$INI.tmp"
mv "$INI.tmp" "$INI"

# 4. CUPS with a CUPS-PDF queue "PDF" as default printer
lpstat -r 2>/dev/null | grep -q 'is running' || service cups start >/dev/null || die "cannot start cups"
for i in $(seq 30); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 1; done
lpstat -r 2>/dev/null | grep -q 'is running' || die "cupsd does not answer"
PPD=$(ls /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd* 2>/dev/null | head -1) || true
[ -n "$PPD" ] || die "CUPS-PDF PPD not found"
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -v cups-pdf:/ -P "$PPD" 2>/dev/null || die "lpadmin failed"
lpadmin -d PDF && cupsenable PDF && cupsaccept PDF || die "cannot enable printer PDF"
echo "setup-servers: MariaDB (sa@127.0.0.1, driver 'SQL Server' -> $LIB) and CUPS printer PDF ready"
