#!/usr/bin/env bash
# Starts RSmartQR against the stand-in of the fair's reception service (stubs/ReceptionStub):
# starts the stand-in on a loopback prefix, points the built program's ApiURL setting at it,
# then starts RSmartQR.exe. Build both first (see README.md).
set -eu
cd "$(dirname "$0")/.."
prefix="${1:-http://127.0.0.1:18080/}"
mono stubs/ReceptionStub/bin/Debug/net48/ReceptionStub.exe "$prefix" &
stub=$!
trap 'kill $stub' EXIT
sed -i "s#key=\"ApiURL\" value=\"[^\"]*\"#key=\"ApiURL\" value=\"${prefix}services/apexrest/qrlog\"#" src/bin/Debug/net48/RSmartQR.exe.config
mono src/bin/Debug/net48/RSmartQR.exe
