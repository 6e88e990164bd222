#!/bin/sh
# Makes the certificates for the product-service stand-in (ServiceStandIn.exe) and trusts its CA
# for the current user's Mono. Usage: make-certs.sh OUTDIR. Writes OUTDIR/ca.crt, ca.key, server.key,
# server.crt and server.pfx (password "standin", the file the program loads). An existing set is
# reused and only trusted again.
set -e
out="${1:?usage: make-certs.sh OUTDIR}"
mkdir -p "$out"
cd "$out"
if [ ! -f server.pfx ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=UMP Stand-in CA $(date +%s)" \
    -addext "basicConstraints=critical,CA:TRUE" -addext "keyUsage=critical,keyCertSign,cRLSign" \
    -keyout ca.key -out ca.crt 2>/dev/null
  openssl req -newkey rsa:2048 -nodes -subj "/CN=webservices.amazon.com" -keyout server.key -out server.csr 2>/dev/null
  printf '%s\n' "basicConstraints=CA:FALSE" "keyUsage=digitalSignature,keyEncipherment" "extendedKeyUsage=serverAuth" \
    "subjectAltName=DNS:webservices.amazon.com,DNS:webservices.amazon.ca,DNS:webservices.amazon.fr,DNS:webservices.amazon.de,DNS:webservices.amazon.co.uk,DNS:webservices.amazon.co.jp" > server.ext
  openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -sha256 -extfile server.ext -out server.crt
  openssl pkcs12 -export -inkey server.key -in server.crt -certfile ca.crt -passout pass:standin \
    -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -out server.pfx
  rm -f server.csr server.ext ca.srl
fi
cert-sync --user ca.crt
