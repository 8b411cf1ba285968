#!/usr/bin/env bash
# Builds and starts ERP_OPTICAS under Mono with its stand-ins: the printer (stubs/impresora.sh),
# Xvfb (when there is no DISPLAY), the SMS gateway stand-in on 127.0.0.1:8089 (account OPTICA /
# CLAVE with 100 credits) reached through http_proxy, with sent messages in
# stubs/servidor/sms_enviados.txt, and the mail stand-in on 127.0.0.1:587 (stubs/correo.sh),
# reached as smtp.gmail.com through stubs/hosts in a private mount namespace (needs root), with
# received mail in stubs/servidor/correo_recibido/. The toolbars' font comes from stubs/fuentes.conf.
set -e
cd "$(dirname "$0")/.."
dotnet build src/ERPOPTICAS.vbproj -v q
dotnet build stubs/servidor/SERVIDOR.vbproj -v q
bash stubs/impresora.sh
mkdir -p ~/.config/fontconfig/conf.d && cp stubs/fuentes.conf ~/.config/fontconfig/conf.d/99-erp-opticas.conf
CERTIFICADO=$(bash stubs/correo.sh)
if [ -z "${DISPLAY:-}" ]; then Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; fi
(cd stubs/servidor && mono bin/Debug/net48/SERVIDOR.exe 8089 OPTICA:CLAVE:100 \
  --correo 587 "$CERTIFICADO" correo_recibido 'avisos@correo.example:<SMTP_PASSWORD>') &
SERVIDOR=$!
trap 'kill $SERVIDOR 2>/dev/null || true' EXIT
cd src/bin/Debug/net48
http_proxy=http://127.0.0.1:8089 MONO_IOMAP=all LANG=es_ES.UTF-8 \
  unshare -m sh -c 'mount --bind ../../../../stubs/hosts /etc/hosts && exec mono ERP_OPTICAS.exe'
