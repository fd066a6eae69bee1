#!/usr/bin/env bash
# Stand-in for Active Directory, which can't be had here: two fresh Samba AD domain controllers,
# PORTAL.TEST on 127.0.0.1 and BRANCH.TEST on 127.0.0.2 (added to the loopback device), each
# answering LDAP on port 389 of its address only and seeded with the portal's service account,
# users, a security group and a distribution group. Needs root.
# Usage: stubs/active-directory.sh start|stop    (its folder: /tmp/portal-ad)
set -euo pipefail
dir=/tmp/portal-ad

stop() {
    for pidfile in "$dir"/*/samba.pid; do
        [ -f "$pidfile" ] || continue
        kill "$(cat "$pidfile")" 2>/dev/null || true
        while [ -f "$pidfile" ] && kill -0 "$(cat "$pidfile")" 2>/dev/null; do sleep 0.2; done
    done
}

# domain NAME ADDRESS GROUP-MEMBERS OTHER-USERS...: provisions, seeds and starts one domain
domain() {
    local name=$1 address=$2 members=$3 folder=$dir/${1,,}
    shift 3
    samba-tool domain provision --targetdir="$folder" --realm="$name.TEST" --domain="$name" \
        --server-role=dc --dns-backend=NONE --adminpass='Portal-Admin-1' \
        --option="interfaces = $address" --option="bind interfaces only = yes" \
        --option="server services = ldap" >"$folder.log" 2>&1
    # Global settings that provisioning leaves out: simple binds without TLS, as Mono's
    # System.DirectoryServices makes them, and every file in the domain's folder.
    sed -i "s|^\[global\]$|[global]\n\tldap server require strong auth = no\n\tpid directory = $folder\n\tlog file = $folder/samba.log|" "$folder/etc/smb.conf"
    tool() { samba-tool "$@" -s "$folder/etc/smb.conf" >>"$folder.log" 2>&1; }
    tool user create svc-portal 'Portal-Service-1' --given-name=Portal --surname=Service
    for user in "$@"; do
        IFS=: read -r account given surname <<<"$user"
        tool user create "$account" 'Portal-User-1' --given-name="$given" --surname="$surname" \
            --mail-address="${given,,}.${surname,,}@${name,,}.test"
    done
    tool group add HelpdeskStaff
    tool group add HelpdeskNews --group-type=Distribution
    tool group addmembers HelpdeskStaff "$members"
    tool group addmembers HelpdeskNews "${1%%:*}"
    samba -s "$folder/etc/smb.conf" -D
    for _ in $(seq 100); do
        (exec 3<>"/dev/tcp/$address/389") 2>/dev/null && return 0
        sleep 0.2
    done
    echo "the $name directory does not answer on $address:389 (see $folder.log)" >&2
    return 1
}

start() {
    stop
    rm -rf "$dir"
    mkdir -p "$dir"
    ip -4 addr show dev lo | grep -q 'inet 127\.0\.0\.2/' || ip addr add 127.0.0.2/8 dev lo
    domain PORTAL 127.0.0.1 aadams,cclark aadams:Alice:Adams bbaker:Brian:Baker cclark:Carol:Clark jsmith:John:Smith &
    local portal=$!
    domain BRANCH 127.0.0.2 kmiller kmiller:Kate:Miller lnoble:Liam:Noble
    wait $portal
}

"${1:?usage: $0 start|stop}"
