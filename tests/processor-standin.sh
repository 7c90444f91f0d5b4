#!/bin/bash
# Stands in for the panel processor's SSH side: Debian's sshd on 127.0.0.1:22 (its own config and a
# host key made in a temp folder), the user the upload logs in as (centro; the tests set its
# password) and the folders the upload writes into under /opt/helpermonkeys. Run as root.
set -e
id centro >/dev/null 2>&1 || useradd -M -d /opt/helpermonkeys -s /bin/sh centro
mkdir -p /opt/helpermonkeys/{lua,sound,backup,http/files,http/ui/graphs,http/ui/files} /run/sshd
chown -R centro /opt/helpermonkeys
dir=$(mktemp -d)
ssh-keygen -q -t ed25519 -N '' -f "$dir/host_key"
cat > "$dir/sshd_config" <<CONF
ListenAddress 127.0.0.1
Port 22
HostKey $dir/host_key
PidFile $dir/sshd.pid
UsePAM no
PasswordAuthentication yes
Subsystem sftp internal-sftp
CONF
/usr/sbin/sshd -f "$dir/sshd_config"
