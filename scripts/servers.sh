#!/usr/bin/env bash
# Installs (apt-get, when missing) and starts the local servers NorlaLor uses, on this machine only (127.0.0.1):
#   MariaDB  :3306  database `intranet` (db/intranet.sql) and the connection string's user
#   slapd    :389   base dc=empresa,dc=example, test users uid=<name>,ou=people,dc=empresa,dc=example
#   sshd     :222   SFTP users and folders that the code names
#   SMTP     :587   STARTTLS + AUTH (checked against the LDAP users), each message kept in $MAILDIR/new
#   CUPS     :631   a virtual PDF printer (cups-pdf queue `PDF`, the default destination) for the office printer
# Shared by .ci/run and the README's start command. Safe to run again: a server already running is left as it is.
# An existing `intranet` database is kept; `--reset` drops it and loads db/intranet.sql again.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
export DEBIAN_FRONTEND=noninteractive
reset=0
[ "${1:-}" = "--reset" ] && reset=1

STATE=/var/lib/norlalor          # LDAP data, SMTP certificate and mail folder
MAILDIR=$STATE/correo            # every message the SMTP server accepts: $MAILDIR/new/<file>
LDAP_BASE="dc=empresa,dc=example"
# LDAP test users (uid password): the login form binds with them; their mail is <uid>@empresa.example.
LDAP_USERS="ana.garcia Clave.Prueba1
luis.perez Clave.Prueba2"

need=()
command -v mysqld >/dev/null || need+=(mariadb-server)
[ -x /usr/sbin/slapd ] || need+=(slapd)
command -v ldapwhoami >/dev/null || need+=(ldap-utils)
[ -x /usr/sbin/sshd ] || need+=(openssh-server)
/usr/bin/python3 -c 'import aiosmtpd' 2>/dev/null || need+=(python3-aiosmtpd)
command -v openssl >/dev/null || need+=(openssl)
command -v cert-sync >/dev/null || need+=(ca-certificates-mono)
[ -x /usr/sbin/cupsd ] || need+=(cups)
[ -x /usr/lib/cups/backend/cups-pdf ] || need+=(printer-driver-cups-pdf)
if [ ${#need[@]} -gt 0 ]; then
  # slapd's own service (Debian's default directory) is not used: this script runs its own instance.
  echo "slapd slapd/no_configuration boolean true" | debconf-set-selections
  apt-get update -qq && apt-get install -y -qq "${need[@]}" >/dev/null
fi
mkdir -p "$STATE"
up() { (exec 3<>/dev/tcp/127.0.0.1/"$1") 2>/dev/null; }   # something listens on 127.0.0.1:$1

# ---- MariaDB ----
# The code's SQL relies on the non-strict GROUP BY and on zero dates being accepted: no ONLY_FULL_GROUP_BY, no strict mode.
cat > /etc/mysql/mariadb.conf.d/99-norlalor.cnf <<'CNF'
[mysqld]
bind-address = 127.0.0.1
port = 3306
sql_mode = NO_ENGINE_SUBSTITUTION
lower_case_table_names = 0
character-set-server = utf8mb4
collation-server = utf8mb4_general_ci
CNF
if ! mysqladmin -uroot ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql >/dev/null
  (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 1 60); do mysqladmin -uroot ping >/dev/null 2>&1 && break; sleep 1; done
fi
[ $reset = 1 ] && mysql -uroot -e 'DROP DATABASE IF EXISTS intranet'
if [ -z "$(mysql -uroot -N -e "SHOW DATABASES LIKE 'intranet'")" ]; then
  mysql -uroot -e 'CREATE DATABASE intranet DEFAULT CHARACTER SET utf8mb4'
  mysql -uroot intranet < "$root/db/intranet.sql"
fi
mysql -uroot <<'SQL'
CREATE USER IF NOT EXISTS 'app.user'@'localhost' IDENTIFIED BY '<DB_PASSWORD>';
CREATE USER IF NOT EXISTS 'app.user'@'127.0.0.1' IDENTIFIED BY '<DB_PASSWORD>';
GRANT ALL PRIVILEGES ON *.* TO 'app.user'@'localhost';
GRANT ALL PRIVILEGES ON *.* TO 'app.user'@'127.0.0.1';
FLUSH PRIVILEGES;
SQL
echo "servers: MariaDB ready (intranet)"

# ---- LDAP (own slapd instance, not Debian's service) ----
ldapdir=$STATE/ldap
if ! ldapwhoami -x -H ldap://127.0.0.1 >/dev/null 2>&1; then
  mkdir -p "$ldapdir/db"
  cat > "$ldapdir/slapd.conf" <<CONF
include /etc/ldap/schema/core.schema
include /etc/ldap/schema/cosine.schema
include /etc/ldap/schema/inetorgperson.schema
modulepath /usr/lib/ldap
moduleload back_mdb
pidfile $ldapdir/slapd.pid
database mdb
suffix "$LDAP_BASE"
rootdn "cn=admin,$LDAP_BASE"
directory $ldapdir/db
access to attrs=userPassword by anonymous auth by * none
access to * by * read
CONF
  if [ ! -f "$ldapdir/db/data.mdb" ]; then
    {
      printf 'dn: %s\nobjectClass: dcObject\nobjectClass: organization\ndc: empresa\no: empresa\n\n' "$LDAP_BASE"
      printf 'dn: ou=people,%s\nobjectClass: organizationalUnit\nou: people\n\n' "$LDAP_BASE"
      while read -r uid pw; do
        printf 'dn: uid=%s,ou=people,%s\nobjectClass: inetOrgPerson\nuid: %s\ncn: %s\nsn: %s\nmail: %s@empresa.example\nuserPassword: %s\n\n' \
          "$uid" "$LDAP_BASE" "$uid" "$uid" "$uid" "$uid" "$(/usr/sbin/slappasswd -s "$pw")"
      done <<< "$LDAP_USERS"
    } | /usr/sbin/slapadd -f "$ldapdir/slapd.conf" -b "$LDAP_BASE" >/dev/null
  fi
  /usr/sbin/slapd -f "$ldapdir/slapd.conf" -h "ldap://127.0.0.1:389/"
  for i in $(seq 1 30); do ldapwhoami -x -H ldap://127.0.0.1 >/dev/null 2>&1 && break; sleep 0.5; done
fi
echo "servers: slapd ready ($LDAP_BASE)"

# ---- SFTP (own sshd instance on 127.0.0.1:222) ----
getent group sftpnorlalor >/dev/null || groupadd sftpnorlalor
while read -r user pw; do
  id "$user" >/dev/null 2>&1 || useradd -m -g sftpnorlalor -s /usr/sbin/nologin "$user"
  echo "$user:$pw" | chpasswd
done <<'USERS'
usuario_sftp <SFTP_PASSWORD>
usuario_sftp1 <SFTP_PASSWORD>
usuario_sftp2 <SFTP_PASSWORD>
sftp_usuario SFTP_PASSWORD
USERS
for d in /var/www/html/portalSolvirel/uploads/darwing /var/www/html/portal/uploads/ficheros; do
  mkdir -p "$d" && chgrp sftpnorlalor "$d" && chmod 2775 "$d"
done
if ! up 222; then
  ssh-keygen -A >/dev/null
  mkdir -p /run/sshd
  cat > "$STATE/sshd_config" <<'CONF'
Port 222
ListenAddress 127.0.0.1
PidFile /run/norlalor-sshd.pid
PasswordAuthentication yes
KbdInteractiveAuthentication no
UsePAM no
Subsystem sftp internal-sftp -u 0002
AllowGroups sftpnorlalor
ForceCommand internal-sftp -u 0002
CONF
  /usr/sbin/sshd -f "$STATE/sshd_config"
fi
echo "servers: sshd ready (127.0.0.1:222)"

# ---- SMTP (aiosmtpd on 127.0.0.1:587, certificate trusted by Mono) ----
if [ ! -f "$STATE/smtp.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=127.0.0.1" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$STATE/smtp.key" -out "$STATE/smtp.crt" 2>/dev/null
fi
if ! cmp -s "$STATE/smtp.crt" /usr/local/share/ca-certificates/norlalor-smtp.crt; then
  cp "$STATE/smtp.crt" /usr/local/share/ca-certificates/norlalor-smtp.crt
  update-ca-certificates >/dev/null 2>&1 || true
  cert-sync --quiet /etc/ssl/certs/ca-certificates.crt >/dev/null
fi
mkdir -p "$MAILDIR/new" "$MAILDIR/cur" "$MAILDIR/tmp"
if ! up 587; then
  nohup /usr/bin/python3 "$root/scripts/smtp_server.py" --cert "$STATE/smtp.crt" --key "$STATE/smtp.key" \
    --maildir "$MAILDIR" --ldap-base "$LDAP_BASE" >"$STATE/smtp.log" 2>&1 &
  echo $! > "$STATE/smtp.pid"
  for i in $(seq 1 30); do up 587 && break; sleep 0.5; done
fi
echo "servers: SMTP ready (127.0.0.1:587, mail kept in $MAILDIR/new)"

# ---- Printer (CUPS with a cups-pdf queue, the default destination; Mono's printing reads it through libcups) ----
if ! lpstat -r 2>/dev/null | grep -qx 'scheduler is running'; then
  /usr/sbin/cupsd
  for i in $(seq 1 30); do lpstat -r 2>/dev/null | grep -qx 'scheduler is running' && break; sleep 0.5; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
lpstat -d 2>/dev/null | grep -q ': PDF$' || lpadmin -d PDF
echo "servers: CUPS ready (default printer PDF, cups-pdf)"
