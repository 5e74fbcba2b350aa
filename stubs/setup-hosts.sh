#!/usr/bin/env bash
# Points the host names of the code's connection strings and URLs at this machine (the stand-ins in
# stubs/): writes them into /etc/hosts between marker lines, replacing an earlier block. Run as root.
set -eu
hosts=(
  # SQL Server (stubs/SqlServer), as the code's connection strings name them
  sovereign-sql.example exam-db.example examdb.database.example dbserver.example dbserver01.example
  solrenor165.database.example sqlserver.example sqlserver01.example whatsappdb.example db.example
  # SMS gateways and the CRM (stubs/WebServer)
  digimate.airtel.in alerts.prioritysms.com promo.smsgateway.example api.leadsquared.com
  exam-portal.example crm-instance.example crm.example
)
file=${HOSTS_FILE:-/etc/hosts}
begin='# BEGIN stand-ins (stubs/setup-hosts.sh)'
end='# END stand-ins'
block=$(printf '%s\n' "$begin"; printf '127.0.0.1 %s\n' "${hosts[@]}"; printf '%s\n' "$end")
# /etc/hosts may be a bind mount: rewrite it in place rather than replacing the file.
rest=$(awk -v b="$begin" -v e="$end" '$0 == b {skip = 1} !skip {print} $0 == e {skip = 0}' "$file")
printf '%s\n%s\n' "$rest" "$block" >"$file"
