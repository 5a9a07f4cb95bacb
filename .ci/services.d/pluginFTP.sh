# pluginFTP / pluginSecureFTP tests: Pure-FTPd on 127.0.0.1:18021 (plain FTP and explicit TLS with a self-signed
# certificate made here, passive ports 18621-18640) and OpenSSH's sshd on 127.0.0.1:18022 (SFTP, password and
# public key; the tests write their key into $PLUGINFTP_AUTHKEYS). One local user owns both. (vsftpd refuses TLS
# uploads here: Mono's TLS stream closes without close_notify, which OpenSSL 3 reports as an error.)
export PLUGINFTP_HOST=localhost PLUGINFTP_PORT=18021 PLUGINFTP_SSH_PORT=18022
export PLUGINFTP_USER=ftptest PLUGINFTP_PASSWORD=ftptest-pw1 PLUGINFTP_DIR=/tmp/pluginFTP
export PLUGINFTP_HOME=$PLUGINFTP_DIR/home PLUGINFTP_CERT=$PLUGINFTP_DIR/cert.pem PLUGINFTP_AUTHKEYS=$PLUGINFTP_DIR/authorized_keys
if [ ! -x /usr/sbin/pure-ftpd ] || [ ! -x /usr/sbin/sshd ]; then
  for i in 1 2 3 4 5 6 7 8 9 10; do
    apt-get install -y -qq pure-ftpd openssh-server >/dev/null 2>&1 && break
    apt-get update -qq >/dev/null 2>&1; sleep 3
  done
fi
mkdir -p $PLUGINFTP_HOME $PLUGINFTP_DIR/ssh /run/sshd
id $PLUGINFTP_USER >/dev/null 2>&1 || useradd -d $PLUGINFTP_HOME -s /bin/bash $PLUGINFTP_USER
echo "$PLUGINFTP_USER:$PLUGINFTP_PASSWORD" | chpasswd
chown $PLUGINFTP_USER $PLUGINFTP_HOME
touch $PLUGINFTP_AUTHKEYS
openssl x509 -checkend 86400 -noout -in $PLUGINFTP_CERT >/dev/null 2>&1 || openssl req -x509 -newkey rsa:2048 -nodes -days 30 \
  -subj "/CN=localhost/O=pluginFTP tests $(date +%s)" -addext subjectAltName=DNS:localhost \
  -keyout $PLUGINFTP_DIR/key.pem -out $PLUGINFTP_CERT >/dev/null 2>&1
# The machine trusts its own test server; ca-certificates' Mono hook copies the bundle into Mono's store.
if ! cmp -s $PLUGINFTP_CERT /usr/local/share/ca-certificates/pluginFTP-tests.crt; then
  mkdir -p /usr/local/share/ca-certificates && cp $PLUGINFTP_CERT /usr/local/share/ca-certificates/pluginFTP-tests.crt
  update-ca-certificates >/dev/null 2>&1
fi
cat $PLUGINFTP_CERT $PLUGINFTP_DIR/key.pem >$PLUGINFTP_DIR/pure-ftpd.pem
[ -f $PLUGINFTP_DIR/ssh/ssh_host_rsa_key ] || ssh-keygen -q -t rsa -b 2048 -N '' -f $PLUGINFTP_DIR/ssh/ssh_host_rsa_key
[ -f $PLUGINFTP_DIR/ssh/ssh_host_ed25519_key ] || ssh-keygen -q -t ed25519 -N '' -f $PLUGINFTP_DIR/ssh/ssh_host_ed25519_key
cat >$PLUGINFTP_DIR/sshd_config <<EOF
ListenAddress 127.0.0.1:$PLUGINFTP_SSH_PORT
HostKey $PLUGINFTP_DIR/ssh/ssh_host_rsa_key
HostKey $PLUGINFTP_DIR/ssh/ssh_host_ed25519_key
PidFile $PLUGINFTP_DIR/sshd.pid
PasswordAuthentication yes
KbdInteractiveAuthentication no
PubkeyAuthentication yes
AuthorizedKeysFile $PLUGINFTP_AUTHKEYS
StrictModes no
UsePAM yes
AllowUsers $PLUGINFTP_USER
Subsystem sftp internal-sftp
EOF
if ! (exec 3<>/dev/tcp/127.0.0.1/$PLUGINFTP_PORT) 2>/dev/null; then
  /usr/sbin/pure-ftpd -S 127.0.0.1,$PLUGINFTP_PORT -E -H -l unix -Y 1 -2 $PLUGINFTP_DIR/pure-ftpd.pem -p 18621:18640 \
    >$PLUGINFTP_DIR/pure-ftpd.log 2>&1 &
  CI_STOP+=("kill $!")
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/$PLUGINFTP_SSH_PORT) 2>/dev/null; then
  /usr/sbin/sshd -D -e -f $PLUGINFTP_DIR/sshd_config >$PLUGINFTP_DIR/sshd.log 2>&1 &
  CI_STOP+=("kill $!")
fi
for i in 1 2 3 4 5 6 7 8 9 10; do
  (exec 3<>/dev/tcp/127.0.0.1/$PLUGINFTP_PORT) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/$PLUGINFTP_SSH_PORT) 2>/dev/null && break
  sleep 0.3
done
