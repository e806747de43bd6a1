#!/usr/bin/env bash
# Starts the stand-in for the SMS provider's gateway (gateway.py) for this machine, as root: points
# the gateway's host names at this machine in /etc/hosts, makes a certificate for them and adds it
# to the system store that Mono trusts, then (re)starts the server on port 443 in the background,
# with fresh data from gateway-data.json. Its log, which also holds the PINs it "sends", is
# stubs/gateway.log.
set -e
here=$(cd "$(dirname "$0")" && pwd)
hosts="sms.sms-provider.example sms.smsprovider.example"

grep -q " $hosts\$" /etc/hosts || echo "127.0.0.1 $hosts" >> /etc/hosts

if [ ! -f "$here/gateway.crt" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=SMS gateway stand-in" \
    -addext "subjectAltName=DNS:sms.sms-provider.example,DNS:sms.smsprovider.example" \
    -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$here/gateway.key" -out "$here/gateway.crt" 2>/dev/null
fi
if ! cmp -s "$here/gateway.crt" /usr/local/share/ca-certificates/sms-gateway-stand-in.crt; then
  cp "$here/gateway.crt" /usr/local/share/ca-certificates/sms-gateway-stand-in.crt
  update-ca-certificates >/dev/null 2>&1
  cert-sync --quiet /etc/ssl/certs/ca-certificates.crt   # Mono's store; the hook misses a renewed file
fi

pkill -f "/stubs/gateway.py" && sleep 1
nohup python3 "$here/gateway.py" > "$here/gateway.log" 2>&1 &
for _ in $(seq 50); do
  grep -q listening "$here/gateway.log" && exit 0
  sleep 0.2
done
cat "$here/gateway.log"
exit 1
