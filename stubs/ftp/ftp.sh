#!/usr/bin/env bash
# Stand-in for the FTP server of the partner database, the update of the automatic display and the
# phone contact page: Debian's pyftpdlib on 127.0.0.1, one user with a password, one served folder.
# Usage: ftp.sh FOLDER [PORT [USER [PASSWORD]]]; runs in the background and returns when it listens,
# printing the server's process id (nothing when one already listens on PORT).
set -e
dpkg -s python3-pyftpdlib >/dev/null 2>&1 || DEBIAN_FRONTEND=noninteractive apt-get install -y -qq python3-pyftpdlib >/dev/null
ORDNER=$1; PORT=${2:-2121}; NUTZER=${3:-adr}; KW=${4:-geheim}
(exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && exit 0  # already running
mkdir -p "$ORDNER"
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "$PORT" -w -d "$ORDNER" -u "$NUTZER" -P "$KW" >/dev/null 2>&1 &
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && { echo $!; exit 0; }; sleep 0.1; done
echo "FTP-Server startet nicht" >&2; exit 1
