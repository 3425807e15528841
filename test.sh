#!/usr/bin/env bash
# Builds the site and the tests, serves the site with start.sh, runs the tests against it and stops the server.
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj
dotnet build tests
setsid ./start.sh &
trap 'kill -- -$!' EXIT
export CHART_URL=${CHART_URL:-http://127.0.0.1:${PORT:-8080}/Charts/ChartViewer.aspx}
until curl -sf -o /dev/null "$CHART_URL"; do sleep 1; done
dotnet test tests --no-build
