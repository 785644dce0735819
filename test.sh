#!/usr/bin/env bash
# Builds and starts the site on ports of its own (18080 and 19080), runs the tests against it, and stops it.
set -eu
root=$(cd "$(dirname "$0")" && pwd)
export SITE_URL=http://127.0.0.1:18080/
"$root/site.sh" 18080 > "$root/tests/site.log" 2>&1 &
trap 'kill $! 2>/dev/null; wait' EXIT
for i in $(seq 120); do
    case $(curl -s -o /dev/null -w '%{http_code}' "${SITE_URL}LCAmendmentRequest.aspx") in 2*) break ;; esac
    sleep 1
done
dotnet test "$root/tests/Tests.vbproj"
