#!/usr/bin/env bash
# STAND-IN for the Pocket PC: sends one message to the listener of the program's Pocket PC
# Transfer window (port 11000), prints the reply up to <EOF>, then sends <ACK>.
# Usage: stubs/pocketpc.sh ADDRESS MESSAGE     e.g. stubs/pocketpc.sh 127.0.0.1 '<CHECKCONN>'
#        stubs/pocketpc.sh ADDRESS - < file    the message read from standard input
set -e
addr=${1:?address}
msg=${2:?message}
[ "$msg" = "-" ] && msg=$(cat)
exec 3<>"/dev/tcp/$addr/11000"
printf '%s<EOF>' "$msg" >&3
reply=""
while IFS= read -r -d '' -n 1 -t 30 c <&3; do
  reply+=$c
  [[ $reply == *"<EOF>" ]] && break
done
printf '%s\n' "$reply"
printf '<ACK>' >&3
# The window closes the connection, then starts listening anew.
cat <&3 >/dev/null 2>&1 || true
exec 3>&-
sleep 1
