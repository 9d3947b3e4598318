#!/usr/bin/env bash
# Stand-in for the club's SMTP server: makes a self-signed certificate for 127.0.0.1 (once), has Mono
# trust it, builds the mail sink if needed and runs it in the foreground.
# Usage: start.sh <port> <maildir> <workdir>
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
port="${1:-2525}"; maildir="${2:?usage: start.sh <port> <maildir> <workdir>}"; work="${3:?usage: start.sh <port> <maildir> <workdir>}"
mkdir -p "$maildir" "$work"
if [ ! -f "$work/smtp.pfx" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/O=Maraton SMTP sink/CN=127.0.0.1" \
    -addext "subjectAltName=IP:127.0.0.1,DNS:127.0.0.1,DNS:localhost" -addext "basicConstraints=critical,CA:TRUE" \
    -keyout "$work/smtp.key" -out "$work/smtp.crt" 2>/dev/null
  openssl pkcs12 -export -in "$work/smtp.crt" -inkey "$work/smtp.key" -out "$work/smtp.pfx" -passout pass:smtp \
    -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1
fi
# Mono (BTLS) trusts the certificates in its user store "new-certs/Trust", one PEM per subject hash.
# (cert-sync would also drop every other certificate there, so the file is put in place directly.)
trust="${XDG_CONFIG_HOME:-$HOME/.config}/.mono/new-certs/Trust"
mkdir -p "$trust"
pem="$trust/$(openssl x509 -in "$work/smtp.crt" -noout -subject_hash).0"
cmp -s "$work/smtp.crt" "$pem" || cp "$work/smtp.crt" "$pem"
exe="$here/bin/Debug/net48/SmtpSink.exe"
[ -f "$exe" ] && [ -z "$(find "$here" -maxdepth 1 -name '*.vb*' -newer "$exe")" ] || dotnet build "$here/SmtpSink.vbproj" -nologo -v q >&2
exec mono "$exe" "$port" "$maildir" "$work/smtp.pfx"
