#!/usr/bin/env bash
# Points the program's verify_url setting (application-scoped, so Mono reads it from the .config)
# at the sign-in stand-in on 127.0.0.1. Usage: signin-url.sh <program's .config> <port>
set -euo pipefail
sed -i "s#<value>http[^<]*verify.php</value>#<value>http://127.0.0.1:$2/verify.php</value>#" "$1"
