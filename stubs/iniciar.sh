#!/bin/bash
# Start script of the stand-ins (run as root; running it twice is harmless): points the code's host
# names at this machine, starts MariaDB with the parts' schemas, makes the certificates that Mono trusts
# for the PIX API and SMTP stand-ins, and starts the stand-in servers of servidores.py in the background.
set -e
AQUI=$(cd "$(dirname "$0")" && pwd)
DADOS=${STUBS_DADOS:-/var/tmp/selvarix-stubs}
mkdir -p "$DADOS"

for host in ftp.selvarix.example selvarix.example webservice.example mysql01.example www.asaas.com \
            ftp.downloads.example downloads.example ftp.backupsuporte.example smtp.backupsuporte.example; do
    grep -q "[[:space:]]$host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done

if ! mysqladmin ping --silent >/dev/null 2>&1; then
    service mariadb start >/dev/null
fi
for esquema in "$AQUI"/../00*/*.sql; do
    mysql < "$esquema"
done

for certificado in asaas:www.asaas.com smtp:smtp.backupsuporte.example; do
    nome=${certificado%%:*}
    host=${certificado#*:}
    if [ ! -f "$DADOS/$nome.crt" ]; then
        openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=$host" \
            -addext "subjectAltName=DNS:$host" -keyout "$DADOS/$nome.key" -out "$DADOS/$nome.crt" 2>/dev/null
        cp "$DADOS/$nome.crt" "/usr/local/share/ca-certificates/$nome-stub.crt"
        update-ca-certificates >/dev/null 2>&1
    fi
done

if ! pgrep -f "stubs/servidores.py" >/dev/null; then
    STUBS_DADOS="$DADOS" nohup /usr/bin/python3 "$AQUI/servidores.py" "$DADOS/asaas.crt" "$DADOS/asaas.key" \
        "$DADOS/smtp.crt" "$DADOS/smtp.key" \
        >"$DADOS/servidores.log" 2>&1 &
fi
for porta in 21 80 443 587 3306; do
    for i in $(seq 50); do
        (exec 3<>/dev/tcp/127.0.0.1/$porta) 2>/dev/null && break
        sleep 0.2
    done
done
