#!/bin/sh
# Setup for the stand-in web server (WebServer.exe), as root; running it again changes nothing.
# It points the maker's host names at 127.0.0.1 in /etc/hosts, makes a self-signed certificate for
# them (not a CA: it can sign nothing else) and has the system and Mono trust it: Debian's
# update-ca-certificates adds it to /etc/ssl/certs and its hook runs cert-sync, which copies that
# list into Mono's machine store (/usr/share/.mono), where Mono's TLS looks for trusted roots.
set -e
HOSTS="www.registration.example www.vendor-registration.example www.reports.example www.errorreports.example www.dalnofen.com"
DIR=/etc/mivemex-web
mkdir -p $DIR /var/lib/mivemex-web
if [ ! -f $DIR/server.pfx ]; then
  SAN=$(for h in $HOSTS; do printf 'DNS:%s,' $h; done)
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=mivemex-web-stand-in \
    -addext "subjectAltName=${SAN%,}" -addext "basicConstraints=critical,CA:FALSE" \
    -addext "extendedKeyUsage=serverAuth" -keyout $DIR/server.key -out $DIR/server.crt
  # Mono reads PKCS#12 only with the older 3DES/SHA1 protection.
  openssl pkcs12 -export -in $DIR/server.crt -inkey $DIR/server.key -out $DIR/server.pfx -passout pass: \
    -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1
fi
cp $DIR/server.crt /usr/local/share/ca-certificates/mivemex-web.crt
update-ca-certificates
grep -q " www.dalnofen.com" /etc/hosts || echo "127.0.0.1 $HOSTS" >> /etc/hosts
