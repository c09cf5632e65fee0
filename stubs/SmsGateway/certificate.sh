#!/usr/bin/env bash
# Makes, where it is missing, the SMS gateway stand-in's TLS certificate for soap.selranix.com
# (bin/gateway.pfx, for the stand-in) and trusts it in bin/trust, the Mono configuration folder
# (XDG_CONFIG_HOME) that the start and the tests run the program with, and nothing else.
set -e
cd "$(dirname "$0")"
mkdir -p bin
cd bin
if [ ! -f gateway.pfx ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -keyout gateway.key -out gateway.pem -days 3650 \
    -subj /CN=soap.selranix.com -addext subjectAltName=DNS:soap.selranix.com \
    -addext basicConstraints=critical,CA:FALSE 2>/dev/null
  XDG_CONFIG_HOME="$PWD/trust" cert-sync --user gateway.pem >/dev/null
  openssl pkcs12 -export -legacy -in gateway.pem -inkey gateway.key -out gateway.pfx -passout pass:
fi
