#!/usr/bin/env bash
# Serves the site at http://127.0.0.1:8080/ until interrupted: installs what is missing, builds, creates the
# database where it is missing, then runs the FastCGI server behind nginx and the mail server stand-in.
set -eu
cd "$(dirname "$0")"
root=$PWD run=/tmp/dalmetia
missing=()
for package in mono-devel mono-fastcgi-server4 nginx sqlite3 python3-aiosmtpd curl; do
  dpkg -s "$package" >/dev/null 2>&1 || missing+=("$package")
done
if [ ${#missing[@]} -gt 0 ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq "${missing[@]}"
fi
dotnet build src/DalmeTia.vbproj -nologo -v q
[ -f src/App_Data/Phones.db ] || sqlite3 src/App_Data/Phones.db < src/App_Data/schema.sql
mkdir -p src/pictures mail/cur mail/new mail/tmp "$run"
rm -f "$run/fcgi.sock"
ln -sfn "$root/src" "$run/site"
stop() { trap - INT TERM EXIT; kill $(jobs -p) 2>/dev/null; wait; exit; }
trap stop INT TERM EXIT
/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox mail &
PATH="$root/stubs:$PATH" fastcgi-mono-server4 /applications=/:"$root/src" /socket=unix:"$run/fcgi.sock" &
nginx -p "$run/" -c "$root/stubs/nginx.conf" -g 'daemon off;' &
echo "Serving http://127.0.0.1:8080/GalleryPhones.aspx (Ctrl+C stops)"
wait -n
