#!/usr/bin/env bash
# Starts ZalviVo on this machine with its stand-ins: the MariaDB stand-in for the Oracle server
# (stubs/start-db.sh) and the sign-in stand-in (stubs/SignIn) on 127.0.0.1, which the program's
# verify_url setting is pointed at. Cashiers the sign-in stand-in knows: SIGNIN_USERS.
set -euo pipefail
cd "$(dirname "$0")/.."
port=${SIGNIN_PORT:-18080}
dotnet build src/ZalviVo.vbproj -nologo -v q
dotnet build stubs/SignIn -nologo -v q
bash stubs/start-db.sh
mono stubs/SignIn/bin/Debug/SignIn.exe "$port" ${SIGNIN_USERS:-cashier1:secret1} &
signin=$!
trap 'kill $signin' EXIT
bash stubs/signin-url.sh src/bin/Debug/ZalviVo.exe.config "$port"
FONTCONFIG_FILE=$PWD/stubs/fonts.conf MONO_IOMAP=all mono src/bin/Debug/ZalviVo.exe
