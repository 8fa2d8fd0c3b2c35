#!/usr/bin/env bash
# Starts Debian's slapd on 127.0.0.1 as the Active Directory of the LibP jobs (005 clsAD), once, with a
# small directory of users (scripts/slapd.ldif). The port is the one the seeded setting gives
# (sys_Setings.set_AD in db/mytspdatabase/seed/libp.sql). Usage: source scripts/slapd.sh
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
DATA="${MYTSP_DATA:-$ROOT/.data}"
LDAP_PORT=$(grep -o "LDAP://127.0.0.1:[0-9]*" "$ROOT/db/mytspdatabase/seed/libp.sql" | head -1 | cut -d: -f3)
SLAPD=$(command -v slapd || echo /usr/sbin/slapd)
if [ -x "$SLAPD" ] && ! (echo > /dev/tcp/127.0.0.1/$LDAP_PORT) 2>/dev/null; then
  dir="$DATA/slapd"; rm -rf "$dir"; mkdir -p "$dir/db"
  cat > "$dir/slapd.conf" <<CONF
include /etc/ldap/schema/core.schema
include /etc/ldap/schema/cosine.schema
include /etc/ldap/schema/inetorgperson.schema
pidfile $dir/slapd.pid
modulepath /usr/lib/ldap
moduleload back_mdb
database mdb
suffix "dc=mytsp,dc=local"
rootdn "cn=admin,dc=mytsp,dc=local"
directory $dir/db
access to attrs=userPassword by anonymous auth by self write by * none
access to * by * read
CONF
  "$(dirname "$SLAPD")/slapadd" -q -f "$dir/slapd.conf" -l "$ROOT/scripts/slapd.ldif" > "$dir/slapadd.log" 2>&1
  "$SLAPD" -f "$dir/slapd.conf" -h "ldap://127.0.0.1:$LDAP_PORT/" > "$dir/slapd.log" 2>&1
  for _ in $(seq 1 40); do (echo > /dev/tcp/127.0.0.1/$LDAP_PORT) 2>/dev/null && break; sleep 0.25; done
fi
true
