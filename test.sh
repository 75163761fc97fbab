#!/usr/bin/env bash
# Builds, starts the site on a fresh database and an empty maildir, runs the tests in tests/, stops the site.
cd "$(dirname "$0")"
rm -rf src/App_Data/Phones.db src/pictures mail
./start.sh & site=$!
until curl -sf -o /dev/null http://127.0.0.1:8080/GalleryPhones.aspx; do
  kill -0 $site 2>/dev/null || { echo "the site did not start"; exit 1; }
  sleep 1
done
dotnet test tests
status=$?
kill $site; wait $site
exit $status
