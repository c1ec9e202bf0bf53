#!/usr/bin/env bash
# Stops the STAND-IN mail server that start.sh started.
pid=/var/tmp/officenotes-smtp/server.pid
if [ -f "$pid" ]; then
    kill "$(cat "$pid")" 2> /dev/null || true
    rm -f "$pid"
fi
