#!/usr/bin/env bash
# STAND-IN mail server for Help > Feedback and Help > Report A Bug: makes a certificate for the
# host names that the two forms name, has this machine (and Mono) trust it, points those names at
# 127.0.0.1 and starts server.py on the port the forms use. Mail is kept in $OFFICENOTES_MAIL
# (default /var/tmp/officenotes-mail). Stop it with stop.sh.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
mail="${OFFICENOTES_MAIL:-/var/tmp/officenotes-mail}"
state=/var/tmp/officenotes-smtp
hosts=(mail.taldavio.com mail.bugreports.example)
mkdir -p "$state" "$mail"

if [ ! -f "$state/server.crt" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=Office Notes mail stand-in CA" \
        -keyout "$state/ca.key" -out "$state/ca.crt" 2> /dev/null
    openssl req -newkey rsa:2048 -nodes -subj "/CN=${hosts[0]}" \
        -keyout "$state/server.key" -out "$state/server.csr" 2> /dev/null
    printf 'subjectAltName=%s\n' "$(printf 'DNS:%s,' "${hosts[@]}" | sed 's/,$//')" > "$state/san.ext"
    openssl x509 -req -in "$state/server.csr" -CA "$state/ca.crt" -CAkey "$state/ca.key" -CAcreateserial \
        -days 3650 -extfile "$state/san.ext" -out "$state/server.crt" 2> /dev/null
    cp "$state/ca.crt" /usr/local/share/ca-certificates/officenotes-mail-stand-in.crt
    update-ca-certificates > /dev/null 2>&1
    cert-sync /etc/ssl/certs/ca-certificates.crt > /dev/null 2>&1 || true
fi

for host in "${hosts[@]}"; do
    grep -q " $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done

"$here/stop.sh"
nohup /usr/bin/python3 "$here/server.py" "$mail" "$state/server.crt" "$state/server.key" 26 \
    > "$state/server.log" 2>&1 &
echo $! > "$state/server.pid"
for _ in $(seq 50); do
    (echo > /dev/tcp/127.0.0.1/26) 2> /dev/null && exit 0
    sleep 0.1
done
echo "the mail stand-in did not start: see $state/server.log" >&2
exit 1
