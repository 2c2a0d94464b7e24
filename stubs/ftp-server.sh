#!/usr/bin/env bash
# Stand-in for the stats server that the Turabian add-in (002, ConnectTur36.OnBeginShutdown) uploads its
# usage file to: Debian's python3-pyftpdlib on 127.0.0.1 port 21, with the user and password the add-in
# names, serving /tmp/gradestats-ftp, whose ftp/reviewer folder receives the uploads.
# The add-in's host name must point here: a line "127.0.0.1 ftp.gradestats.example" in /etc/hosts.
# Starts the server in the background and returns once it answers.
set -eu
root=/tmp/gradestats-ftp
mkdir -p "$root/ftp/reviewer"
nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -w -d "$root" -u FTP_USER -P FTP_PASSWORD \
    > /tmp/gradestats-ftp.log 2>&1 &
for _ in $(seq 50); do
    (exec 3<>/dev/tcp/127.0.0.1/21) 2>/dev/null && exit 0
    sleep 0.2
done
echo "the stand-in FTP server did not start; see /tmp/gradestats-ftp.log" >&2
exit 1
