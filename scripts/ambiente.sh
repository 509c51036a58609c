#!/usr/bin/env bash
# Installs what a new machine lacks and starts the services Velneza needs: MariaDB (with the
# velneza database loaded from db/ and the CEP stand-in from stubs/cep/) and Xvfb.
# Source it: it exports DISPLAY, LANG and MONO_IOMAP.
RAIZ=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)

PACOTES="mono-runtime mono-devel libmono-system-windows-forms4.0-cil mariadb-server xvfb xauth
    python3-pyftpdlib python3-aiosmtpd python3-holidays ca-certificates-mono openssl"
INSTALADOS=$(dpkg-query -W -f='${Package} ${Status}\n' $PACOTES 2>/dev/null | grep -c "install ok installed")
if [ "$INSTALADOS" -lt "$(echo $PACOTES | wc -w)" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $PACOTES >/dev/null
fi
if ! locale -a 2>/dev/null | grep -qi "pt_BR.utf8"; then
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq locales >/dev/null
    sed -i 's/^# *pt_BR.UTF-8/pt_BR.UTF-8/' /etc/locale.gen
    grep -q "^pt_BR.UTF-8" /etc/locale.gen || echo "pt_BR.UTF-8 UTF-8" >> /etc/locale.gen
    locale-gen >/dev/null
fi

if ! mysqladmin ping --silent >/dev/null 2>&1; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (mysqld_safe --bind-address=127.0.0.1 >/dev/null 2>&1 &)
    for i in $(seq 1 60); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
mysql -u root <<SQL
CREATE USER IF NOT EXISTS 'velneza'@'localhost' IDENTIFIED BY 'velneza';
CREATE USER IF NOT EXISTS 'velneza'@'127.0.0.1' IDENTIFIED BY 'velneza';
GRANT ALL ON \`velneza%\`.* TO 'velneza'@'localhost';
GRANT ALL ON \`velneza%\`.* TO 'velneza'@'127.0.0.1';
SQL
if ! mysql -u root -e "USE velneza" 2>/dev/null; then
    mysql -u root -e "CREATE DATABASE velneza CHARACTER SET utf8"
    cat "$RAIZ"/db/schema.sql "$RAIZ"/db/dados.sql | mysql -u root velneza
fi
if [ -d "$RAIZ/stubs/cep" ] && ! mysql -u root -e "USE velneza_cep" 2>/dev/null; then
    mysql -u root -e "CREATE DATABASE velneza_cep CHARACTER SET utf8"
    cat "$RAIZ"/stubs/cep/*.sql | mysql -u root velneza_cep
fi

# A printer for Mono's printing (print previews such as the vaccine card): CUPS with a queue that
# prints to /dev/null, made the default.
if ! dpkg-query -W -f='${Status}' cups-daemon cups-client 2>/dev/null | grep -q "ok installed.*ok installed"; then
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends cups-daemon cups-client >/dev/null
fi
if ! pgrep -x cupsd >/dev/null; then
    grep -q "^FileDevice Yes" /etc/cups/cups-files.conf || echo "FileDevice Yes" >> /etc/cups/cups-files.conf
    cupsd; sleep 1
fi
lpstat -p Velneza >/dev/null 2>&1 || { lpadmin -p Velneza -E -v file:///dev/null && lpadmin -d Velneza; }

if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    # A lock or socket that an ended Xvfb left behind would stop a new one: they go first.
    if ! pgrep -f "Xvfb :99" >/dev/null; then
        rm -f /tmp/.X99-lock /tmp/.X11-unix/X99
        (Xvfb :99 -screen 0 1280x1024x24 -nolisten tcp >/dev/null 2>&1 &)
        for i in $(seq 1 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.2; done
    fi
fi
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all

# The xdg-open stand-in (stubs/XdgOpen): Mono hands files and URLs that the program opens to it.
if [ ! -x "$RAIZ/stubs/XdgOpen/bin/xdg-open" ]; then
    dotnet build -nologo -v q "$RAIZ/stubs/XdgOpen/xdg-open.vbproj" >/dev/null
    printf '#!/bin/sh\nexec mono "%s" "$@"\n' "$RAIZ/stubs/XdgOpen/bin/Debug/net48/xdg-open.exe" > "$RAIZ/stubs/XdgOpen/bin/xdg-open"
    chmod +x "$RAIZ/stubs/XdgOpen/bin/xdg-open"
fi
export PATH="$RAIZ/stubs/XdgOpen/bin:$PATH"

# The FTP, SMTP and holiday stand-ins (stubs/Ftp, stubs/Smtp, stubs/Feriados), Debian's pyftpdlib,
# aiosmtpd and holidays, one of each on this machine. FTP: 127.0.0.1:2121 (My.Settings.ServidorFTP)
# serving $VELNEZA_FTP, whose html/ holds Velneza.exe (the update: the program as last built) and
# assinantes/anexos/<id>/. SMTP: smtp.example.com:587 (put in /etc/hosts as 127.0.0.1, certificate
# trusted through update-ca-certificates), login clinica@example.com / velneza, messages kept in
# $VELNEZA_SMTP/new. Holidays: 127.0.0.1:8077 (My.Settings.ServidorFeriados), a year's holidays
# computed for each query.
export VELNEZA_FTP=/tmp/velneza-ftp VELNEZA_SMTP=/tmp/velneza-smtp
mkdir -p "$VELNEZA_FTP/html/assinantes/anexos/1"
if [ -f "$RAIZ/src/bin/Debug/net48/Velneza.exe" ]; then
    cp "$RAIZ/src/bin/Debug/net48/Velneza.exe" "$VELNEZA_FTP/html/Velneza.exe"
elif [ ! -f "$VELNEZA_FTP/html/Velneza.exe" ]; then
    echo "Velneza.exe publicado no servidor FTP" > "$VELNEZA_FTP/html/Velneza.exe"
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null; then
    (cd / && setsid /usr/bin/python3 "$RAIZ/stubs/Ftp/ftp.py" "$VELNEZA_FTP" >/tmp/velneza-ftp.log 2>&1 &)
fi
grep -q " smtp.example.com$" /etc/hosts || echo "127.0.0.1 smtp.example.com" >> /etc/hosts
CERT=/usr/local/share/ca-certificates/velneza-smtp.crt CHAVE=/etc/ssl/private/velneza-smtp.key
if [ ! -f "$CERT" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=smtp.example.com" \
        -addext "subjectAltName=DNS:smtp.example.com" -keyout "$CHAVE" -out "$CERT" 2>/dev/null
    update-ca-certificates >/dev/null 2>&1
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/587) 2>/dev/null; then
    (cd / && setsid /usr/bin/python3 "$RAIZ/stubs/Smtp/smtp.py" "$VELNEZA_SMTP" "$CERT" "$CHAVE" \
        clinica@example.com velneza >/tmp/velneza-smtp.log 2>&1 &)
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/8077) 2>/dev/null; then
    (cd / && setsid /usr/bin/python3 "$RAIZ/stubs/Feriados/feriados.py" >/tmp/velneza-feriados.log 2>&1 &)
fi
for i in $(seq 1 50); do
    (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/587) 2>/dev/null &&
        (exec 3<>/dev/tcp/127.0.0.1/8077) 2>/dev/null && break
    sleep 0.2
done
