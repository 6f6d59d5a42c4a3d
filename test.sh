#!/usr/bin/env bash
# Builds, starts the sites with serve.sh, waits until each answers, runs the tests, stops the sites
# and exits with the tests' status.
set -u
cd "$(dirname "$0")"
dotnet build Security.slnx -nologo -v q || exit 1
mkdir -p run
./serve.sh > run/serve.log 2>&1 &
serve=$!
trap 'kill $serve 2>/dev/null; wait $serve' EXIT
for port in 8081 8082 8083 8084; do
  for try in $(seq 120); do
    code=$(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/")
    case $code in 000|502|503|504) sleep 1 ;; *) break ;; esac
  done
  echo "port $port answers $code"
done
dotnet test Security.slnx --no-build
