#!/bin/bash
# Installs and starts the local services the Bultos window needs: MariaDB on 127.0.0.1:3306,
# SFTP (a second sshd) on 127.0.0.1:222 and SMTP (aiosmtpd into a Maildir) on 127.0.0.1:2525.
# Run as root on Debian 12; safe to run again.
set -euo pipefail

SCHEMA="$(cd "$(dirname "$0")/.." && pwd)/db/schema.sql"
SSHD_CONFIG=/etc/ssh/sshd_portes_config
UPLOADS=/var/www/html/portalSolvirel/uploads/portes
MAILDIR=/var/mail/portes

listening() { timeout 1 bash -c "exec 3<>/dev/tcp/127.0.0.1/$1" 2>/dev/null; }

# Packages
PAQUETES="mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-system-management4.0-cil
mariadb-server openssh-server python3-aiosmtpd xvfb xauth locales"
FALTAN=""
for p in $PAQUETES; do
    [ "$(dpkg-query -W -f='${Status}' "$p" 2>/dev/null)" = 'install ok installed' ] || FALTAN="$FALTAN $p"
done
if [ -n "$FALTAN" ]; then
    export DEBIAN_FRONTEND=noninteractive
    apt-get -o DPkg::Lock::Timeout=600 update
    apt-get -o DPkg::Lock::Timeout=600 install -y $FALTAN
fi

# es_ES.UTF-8 locale
if ! locale -a | grep -i '^es_ES\.utf-\?8$' >/dev/null; then
    grep -q '^es_ES.UTF-8 UTF-8' /etc/locale.gen || echo 'es_ES.UTF-8 UTF-8' >> /etc/locale.gen
    locale-gen
fi

# MariaDB
if ! mysqladmin ping >/dev/null 2>&1; then
    service mariadb start
fi
mysql <<'SQL'
CREATE DATABASE IF NOT EXISTS portes CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'portes'@'localhost' IDENTIFIED BY 'portes';
CREATE USER IF NOT EXISTS 'portes'@'127.0.0.1' IDENTIFIED BY 'portes';
GRANT ALL PRIVILEGES ON portes.* TO 'portes'@'localhost';
GRANT ALL PRIVILEGES ON portes.* TO 'portes'@'127.0.0.1';
SQL
mysql portes < "$SCHEMA"

# SFTP: a second sshd on 127.0.0.1:222
id sftp_user >/dev/null 2>&1 || useradd -m sftp_user
echo 'sftp_user:SFTP_PASSWORD' | chpasswd
mkdir -p "$UPLOADS"
chown sftp_user:sftp_user "$UPLOADS"
if ! listening 222; then
    ssh-keygen -A
    mkdir -p /run/sshd
    cat > "$SSHD_CONFIG" <<'EOF'
Port 222
ListenAddress 127.0.0.1
PidFile /run/sshd_portes.pid
PasswordAuthentication yes
KbdInteractiveAuthentication no
UsePAM no
Subsystem sftp internal-sftp
EOF
    /usr/sbin/sshd -f "$SSHD_CONFIG"
fi

# SMTP: aiosmtpd storing every message in a Maildir
mkdir -p "$MAILDIR/cur" "$MAILDIR/new" "$MAILDIR/tmp"
if ! listening 2525; then
    setsid nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox "$MAILDIR" \
        > /tmp/aiosmtpd.log 2>&1 < /dev/null &
fi

for puerto in 3306 222 2525; do
    for _ in $(seq 60); do
        listening "$puerto" && break
        sleep 1
    done
    listening "$puerto" || { echo "servicios.sh: nothing answers on 127.0.0.1:$puerto" >&2; exit 1; }
done
echo "Services up: MariaDB 127.0.0.1:3306, SFTP 127.0.0.1:222, SMTP 127.0.0.1:2525 (Maildir $MAILDIR)"
