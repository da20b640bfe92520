# Starts and stops the stand-ins on this machine (SQL Server, SMTP, SMS API, GSM modem), with the
# addresses and credentials of the default profile. Data goes to $STAND_INS (default /tmp/stand-ins).
STAND_INS=${STAND_INS:-/tmp/stand-ins}
stand_ins_root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
start_stand_ins() {
  mkdir -p "$STAND_INS/mail" "$STAND_INS/sms" "$STAND_INS/modem"
  rm -f "$STAND_INS/db.sqlite"
  sqlite3 "$STAND_INS/db.sqlite" < "$stand_ins_root/001_App/src/Data/Schema.sql"
  sqlite3 "$STAND_INS/db.sqlite" < "$stand_ins_root/tests/data/seed.sql"
  dotnet "$stand_ins_root/stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll" 14330 "$STAND_INS/db.sqlite" "$stand_ins_root/001_App/src/Data/Schema.sql" > "$STAND_INS/sql.log" 2>&1 &
  echo $! > "$STAND_INS/pids"
  dotnet "$stand_ins_root/stubs/Hosts/bin/Debug/net10.0/Hosts.dll" smtp 2525 "$STAND_INS/mail" reminder secret > "$STAND_INS/smtp.log" 2>&1 &
  echo $! >> "$STAND_INS/pids"
  dotnet "$stand_ins_root/stubs/Hosts/bin/Debug/net10.0/Hosts.dll" sms 18025 "$STAND_INS/sms" reminder secret secret > "$STAND_INS/sms.log" 2>&1 &
  echo $! >> "$STAND_INS/pids"
  socat pty,link=/tmp/ttyGSM0,raw,echo=0 EXEC:"dotnet $stand_ins_root/stubs/Hosts/bin/Debug/net10.0/Hosts.dll modem $STAND_INS/modem" > "$STAND_INS/modem.log" 2>&1 &
  echo $! >> "$STAND_INS/pids"
  for i in $(seq 50); do grep -q listening "$STAND_INS/sql.log" && grep -q listening "$STAND_INS/smtp.log" && grep -q listening "$STAND_INS/sms.log" && break; sleep 0.2; done
}
stop_stand_ins() {
  [ -f "$STAND_INS/pids" ] && kill $(cat "$STAND_INS/pids") 2>/dev/null
  rm -f "$STAND_INS/pids"
}
