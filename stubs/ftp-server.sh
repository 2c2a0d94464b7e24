#!/usr/bin/env bash
# Stand-in for the stats server that the Turabian add-in (002, ConnectTur36.OnBeginShutdown) uploads its
# usage file to: Debian's python3-pyftpdlib (with python3-openssl) on 127.0.0.1 port 21, with the user and
# password the add-in names, serving /tmp/gradestats-ftp, whose ftp/reviewer folder receives the uploads.
# It speaks FTP over TLS (AUTH TLS) and refuses logins and transfers that are not encrypted. Its certificate,
# made here for ftp.gradestats.example, is added to this machine's trusted certificates, and so to Mono's.
# The add-in's host name must point here: a line "127.0.0.1 ftp.gradestats.example" in /etc/hosts.
# Starts the server in the background and returns once it answers.
set -eu
root=/tmp/gradestats-ftp
mkdir -p "$root/ftp/reviewer"
cert=/usr/local/share/ca-certificates/gradestats-ftp.crt
if [ ! -f "$root.key" ] || [ ! -f "$cert" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=ftp.gradestats.example" \
        -addext "subjectAltName=DNS:ftp.gradestats.example" -keyout "$root.key" -out "$cert" 2>/dev/null
    update-ca-certificates >/dev/null
fi
nohup /usr/bin/python3 - "$root" "$cert" "$root.key" > /tmp/gradestats-ftp.log 2>&1 <<'PY' &
import sys
from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.handlers import TLS_FTPHandler
from pyftpdlib.servers import FTPServer

root, cert, key = sys.argv[1:]
authorizer = DummyAuthorizer()
authorizer.add_user("FTP_USER", "FTP_PASSWORD", root, perm="elradfmw")
TLS_FTPHandler.authorizer = authorizer
TLS_FTPHandler.certfile, TLS_FTPHandler.keyfile = cert, key
TLS_FTPHandler.tls_control_required = TLS_FTPHandler.tls_data_required = True
FTPServer(("127.0.0.1", 21), TLS_FTPHandler).serve_forever()
PY
for _ in $(seq 50); do
    (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && exit 0
    sleep 0.2
done
echo "the stand-in FTP server did not start; see /tmp/gradestats-ftp.log" >&2
exit 1
