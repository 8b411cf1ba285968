#!/usr/bin/env bash
# Builds and starts ERP_OPTICAS under Mono with its stand-ins: the printer (stubs/impresora.sh),
# Xvfb (when there is no DISPLAY)
# and the SMS gateway stand-in on 127.0.0.1:8089 (account OPTICA / CLAVE with 100 credits),
# reached through http_proxy. Sent messages go to stubs/servidor/sms_enviados.txt.
set -e
cd "$(dirname "$0")/.."
dotnet build src/ERPOPTICAS.vbproj -v q
dotnet build stubs/servidor/SERVIDOR.vbproj -v q
bash stubs/impresora.sh
if [ -z "${DISPLAY:-}" ]; then Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; fi
(cd stubs/servidor && mono bin/Debug/net48/SERVIDOR.exe 8089 OPTICA:CLAVE:100) &
SERVIDOR=$!
trap 'kill $SERVIDOR 2>/dev/null || true' EXIT
cd src/bin/Debug/net48
http_proxy=http://127.0.0.1:8089 MONO_IOMAP=all LANG=es_ES.UTF-8 mono ERP_OPTICAS.exe
