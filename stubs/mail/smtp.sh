#!/usr/bin/env bash
# Stand-in for the user's mail server (see smtp.py): makes a local CA and a certificate for
# localhost once, makes the CA trusted for Mono, and starts the server in the background.
# Usage: smtp.sh MAILDIR [PORT [USER [PASSWORD]]]; prints the server's process id (nothing when one
# already listens on PORT).
set -e
dpkg -s python3-aiosmtpd >/dev/null 2>&1 || DEBIAN_FRONTEND=noninteractive apt-get install -y -qq python3-aiosmtpd >/dev/null
MAILDIR=$1; PORT=${2:-2525}; NUTZER=${3:-adr}; KW=${4:-geheim}
(exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && exit 0  # already running
Z=/var/lib/adr-smtp
if [ ! -f $Z/server.crt ]; then
  mkdir -p $Z && cd $Z
  openssl req -x509 -newkey rsa:2048 -nodes -keyout ca.key -out ca.crt -days 3650 -subj "/CN=Adressbuch Test-CA" 2>/dev/null
  openssl req -newkey rsa:2048 -nodes -keyout server.key -out server.csr -subj "/CN=localhost" 2>/dev/null
  printf "subjectAltName=DNS:localhost\n" > san.ext
  openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -out server.crt -days 3650 -extfile san.ext 2>/dev/null
  cp ca.crt /usr/local/share/ca-certificates/adressbuch-test-ca.crt
  update-ca-certificates >/dev/null 2>&1
  cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null 2>&1
  cd - >/dev/null
fi
mkdir -p "$MAILDIR"/new "$MAILDIR"/cur "$MAILDIR"/tmp
/usr/bin/python3 "$(dirname "$0")/smtp.py" "$PORT" $Z/server.crt $Z/server.key "$MAILDIR" "$NUTZER" "$KW" >/dev/null 2>&1 &
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && { echo $!; exit 0; }; sleep 0.1; done
echo "SMTP-Server startet nicht" >&2; exit 1
