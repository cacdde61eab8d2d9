#!/bin/bash
# Starts the stand-in RTU and GSM modem (rtusim, built beforehand by dotnet build) in the
# background: two pseudo-terminal pairs made by socat, whose program-side ends are the links
# RTUSIM_LINK_RTU (local cable to the RTU) and RTUSIM_LINK_MODEM (the PC's GSM modem).
# The SMS inbox/outbox files are RTUSIM_INBOX / RTUSIM_OUTBOX (default: in RTUSIM_DIR).
# Running it again restarts everything.
set -e
here="$(cd "$(dirname "$0")" && pwd)"
: "${RTUSIM_DIR:=/tmp/rtusim}"
: "${RTUSIM_LINK_RTU:=/dev/ttyUSB50}"
: "${RTUSIM_LINK_MODEM:=/dev/ttyUSB51}"
: "${RTUSIM_INBOX:=$RTUSIM_DIR/sms_inbox.txt}"
: "${RTUSIM_OUTBOX:=$RTUSIM_DIR/sms_outbox.txt}"
mkdir -p "$RTUSIM_DIR"
if [ -f "$RTUSIM_DIR/pids" ]; then kill $(cat "$RTUSIM_DIR/pids") 2>/dev/null || true; sleep 0.5; fi
rm -f "$RTUSIM_DIR/pids"
for pair in "$RTUSIM_LINK_RTU:$RTUSIM_DIR/rtu" "$RTUSIM_LINK_MODEM:$RTUSIM_DIR/modem"; do
  socat pty,raw,echo=0,link="${pair%%:*}" pty,raw,echo=0,link="${pair#*:}" &
  echo $! >> "$RTUSIM_DIR/pids"
done
for i in $(seq 50); do [ -e "$RTUSIM_LINK_RTU" ] && [ -e "$RTUSIM_DIR/modem" ] && break; sleep 0.1; done
RTUSIM_RTU="$RTUSIM_DIR/rtu" RTUSIM_MODEM="$RTUSIM_DIR/modem" RTUSIM_INBOX="$RTUSIM_INBOX" \
RTUSIM_OUTBOX="$RTUSIM_OUTBOX" nohup mono "$here/bin/Debug/net48/rtusim.exe" > "$RTUSIM_DIR/rtusim.log" 2>&1 &
echo $! >> "$RTUSIM_DIR/pids"
for i in $(seq 100); do grep -q "^rtusim: RTU" "$RTUSIM_DIR/rtusim.log" 2>/dev/null && break; sleep 0.1; done
