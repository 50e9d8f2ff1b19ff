#!/usr/bin/env bash
# Stand-in for the program's web servers, updates.example and www.hamsoftware.example (see the
# README): serves FOLDER (default this one, with the files at the paths the program asks for)
# over HTTPS on 127.0.0.1:443 under both names. Run as root: it makes a local certificate
# authority and a certificate for the two names, has the system and Mono trust that authority
# (update-ca-certificates runs Mono's cert-sync), and maps both names to 127.0.0.1 in /etc/hosts.
# Usage: stubs/webserver/serve.sh [FOLDER]
set -eu
folder=$(cd "${1:-$(dirname "$0")}" && pwd)
tls=/var/lib/dxclusterclick-webserver
if [ ! -f $tls/server.crt ]; then
    mkdir -p $tls
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=DxClusterClick local CA" -keyout $tls/ca.key -out $tls/ca.crt 2>/dev/null
    openssl req -newkey rsa:2048 -nodes -subj "/CN=updates.example" -keyout $tls/server.key -out $tls/server.csr 2>/dev/null
    echo "subjectAltName=DNS:updates.example,DNS:www.hamsoftware.example" > $tls/names.ext
    openssl x509 -req -in $tls/server.csr -CA $tls/ca.crt -CAkey $tls/ca.key -CAcreateserial -days 3650 -extfile $tls/names.ext -out $tls/server.crt 2>/dev/null
fi
if ! cmp -s $tls/ca.crt /usr/local/share/ca-certificates/dxclusterclick-local-ca.crt; then
    cp $tls/ca.crt /usr/local/share/ca-certificates/dxclusterclick-local-ca.crt
    update-ca-certificates > /dev/null 2>&1
fi
grep -q " updates.example" /etc/hosts || echo "127.0.0.1 updates.example www.hamsoftware.example" >> /etc/hosts
cd "$folder"
exec openssl s_server -quiet -accept 127.0.0.1:443 -cert $tls/server.crt -key $tls/server.key -WWW
