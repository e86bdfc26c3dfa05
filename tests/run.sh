#!/usr/bin/env bash
# Builds and starts the screen (start.sh), loads the test data into its database and runs every test.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
"$root/start.sh"
mariadb --socket="$root/.run/db.sock" lab < "$root/tests/data.sql"
cd "$root/tests"
dotnet test
