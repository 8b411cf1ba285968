#!/usr/bin/env bash
# STAND-IN set-up for the mail server: a self-signed certificate for smtp.gmail.com (openssl),
# trusted by Mono for this user (its new-certs/Trust store), as PFX for the SMTP stand-in in
# stubs/servidor. Prints the PFX path. The name itself is mapped to 127.0.0.1 by stubs/hosts,
# bind-mounted over /etc/hosts in a private mount namespace (unshare -m, as root).
set -e
DIR="${TMPDIR:-/tmp}/erp_opticas_correo"
mkdir -p "$DIR"
if [ ! -f "$DIR/smtp.pfx" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -subj "/CN=smtp.gmail.com" -addext "subjectAltName=DNS:smtp.gmail.com" \
    -days 30 -keyout "$DIR/smtp.key" -out "$DIR/smtp.pem" 2>/dev/null
  openssl pkcs12 -export -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1 -out "$DIR/smtp.pfx" -inkey "$DIR/smtp.key" -in "$DIR/smtp.pem" -passout pass: 2>/dev/null
fi
TRUST="${XDG_CONFIG_HOME:-$HOME/.config}/.mono/new-certs/Trust"
mkdir -p "$TRUST"
cp "$DIR/smtp.pem" "$TRUST/$(openssl x509 -subject_hash -noout -in "$DIR/smtp.pem").0"
echo "$DIR/smtp.pfx"
