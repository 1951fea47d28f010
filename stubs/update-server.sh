#!/bin/bash
# Stand-in for the maker's update server: serves update-server/ (or the folder given) over HTTP
# on 127.0.0.1 port 80, reached as updates.example through an /etc/hosts entry that this adds
# once. Needs root. Runs until stopped.
DIR=$(cd "$(dirname "$0")" && pwd)
grep -q " updates.example$" /etc/hosts || echo "127.0.0.1 updates.example" >> /etc/hosts
exec python3 -m http.server 80 --bind 127.0.0.1 --directory "${1:-$DIR/update-server}"
