#!/usr/bin/env bash
# Makes a local CA and a server certificate for the HTTPS host names the web stand-in answers
# (into certs/, git-ignored), and adds the CA to the system's and Mono's trust stores. Run as root.
set -euo pipefail
cd "$(dirname "$0")"
names="digimate.airtel.in api.leadsquared.com exam-portal.example crm-instance.example crm.example"
mkdir -p certs && cd certs
[ -f ca.key ] || openssl req -x509 -newkey rsa:2048 -nodes -keyout ca.key -out ca.crt -days 3650 \
  -subj "/CN=Local web stand-in CA" -addext "basicConstraints=critical,CA:TRUE" -addext "keyUsage=critical,keyCertSign,cRLSign" 2>/dev/null
san=$(printf 'DNS:%s,' $names)
openssl req -newkey rsa:2048 -nodes -keyout server.key -out server.csr -subj "/CN=${names%% *}" 2>/dev/null
printf 'subjectAltName=%s\nbasicConstraints=CA:FALSE\nkeyUsage=digitalSignature,keyEncipherment\nextendedKeyUsage=serverAuth\n' "${san%,}" > server.ext
openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -out server.crt -days 825 -extfile server.ext 2>/dev/null
cp ca.crt /usr/local/share/ca-certificates/web-stand-in-ca.crt
update-ca-certificates >/dev/null 2>&1
cert-sync --quiet /etc/ssl/certs/ca-certificates.crt
echo "certificate for: $names"
