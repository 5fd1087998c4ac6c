#!/bin/sh
# Stand-in certificate for the https hosts the web stand-in answers (freekeywords.wordtracker.com, adwords.google.com): made once under cert/, trusted by Mono (cert-sync --user).
set -e
dir="$(cd "$(dirname "$0")" && pwd)/cert"
if [ ! -f "$dir/standin.pfx" ]; then
    mkdir -p "$dir"
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=WebStandIn $(hostname) $(date +%s%N)" \
        -addext "subjectAltName=DNS:freekeywords.wordtracker.com,DNS:adwords.google.com" \
        -keyout "$dir/standin.key" -out "$dir/standin.pem" 2>/dev/null
    openssl pkcs12 -export -in "$dir/standin.pem" -inkey "$dir/standin.key" -out "$dir/standin.pfx" \
        -passout pass:standin -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
fi
cert-sync --user "$dir/standin.pem" >/dev/null
