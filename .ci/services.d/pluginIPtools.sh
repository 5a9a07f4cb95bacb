# pluginIPtools tests: on 127.0.0.1, with their own config files under $IPTOOLS_ROOT:
#   dovecot POP3 :18110 and IMAP :18143 (users pop053/imap053, password "mail053", maildirs under $IPTOOLS_MAIL),
#   tftpd-hpa :18069/udp (folder $IPTOOLS_TFTP), rexecd :18512 and rshd :18514 under inetd (user ipt053,
#   password "ipt053pw", .rhosts trusting root on localhost), a Python web server :18053 (folder $IPTOOLS_WWW).
export IPTOOLS_ROOT=/tmp/pluginIPtools
export IPTOOLS_MAIL=$IPTOOLS_ROOT/mail IPTOOLS_TFTP=$IPTOOLS_ROOT/tftp IPTOOLS_WWW=$IPTOOLS_ROOT/www
export IPTOOLS_POP3=127.0.0.1:18110 IPTOOLS_IMAP=127.0.0.1:18143 IPTOOLS_TFTPSERVER=127.0.0.1:18069
export IPTOOLS_REXEC=127.0.0.1:18512 IPTOOLS_RSH=127.0.0.1:18514 IPTOOLS_URL=http://127.0.0.1:18053
_ipt_pkgs=""
for p in dovecot-pop3d dovecot-imapd tftpd-hpa rsh-server rsh-client openbsd-inetd; do
  dpkg -s $p >/dev/null 2>&1 || _ipt_pkgs="$_ipt_pkgs $p"
done
if [ -n "$_ipt_pkgs" ]; then
  for i in 1 2 3; do
    { [ $i -gt 1 ] || apt-get update -qq; } && apt-get -o DPkg::Lock::Timeout=300 install -y -qq $_ipt_pkgs >/dev/null 2>&1 && break
    sleep 5
  done
fi
mkdir -p $IPTOOLS_ROOT/dovecot $IPTOOLS_MAIL $IPTOOLS_TFTP $IPTOOLS_WWW
chmod 0777 $IPTOOLS_MAIL $IPTOOLS_TFTP

# dovecot
cat > $IPTOOLS_ROOT/dovecot/dovecot.conf <<EOF
base_dir = $IPTOOLS_ROOT/dovecot/run
state_dir = $IPTOOLS_ROOT/dovecot/state
log_path = $IPTOOLS_ROOT/dovecot/dovecot.log
listen = 127.0.0.1
protocols = pop3 imap
ssl = no
disable_plaintext_auth = no
auth_mechanisms = plain login
passdb {
  driver = passwd-file
  args = scheme=PLAIN username_format=%u $IPTOOLS_ROOT/dovecot/users
}
userdb {
  driver = static
  args = uid=65534 gid=65534 home=$IPTOOLS_MAIL/%u
}
mail_location = maildir:~/Maildir
service imap-login {
  inet_listener imap {
    address = 127.0.0.1
    port = 18143
  }
  inet_listener imaps {
    port = 0
  }
}
service pop3-login {
  inet_listener pop3 {
    address = 127.0.0.1
    port = 18110
  }
  inet_listener pop3s {
    port = 0
  }
}
pop3_uidl_format = %08Xu%08Xv
EOF
printf 'pop053:{PLAIN}mail053\nimap053:{PLAIN}mail053\n' > $IPTOOLS_ROOT/dovecot/users
for u in pop053 imap053; do
  mkdir -p $IPTOOLS_MAIL/$u/Maildir/new $IPTOOLS_MAIL/$u/Maildir/cur $IPTOOLS_MAIL/$u/Maildir/tmp
done
chmod -R 0777 $IPTOOLS_MAIL
if ! (exec 3<>/dev/tcp/127.0.0.1/18143) 2>/dev/null; then
  /usr/sbin/dovecot -c $IPTOOLS_ROOT/dovecot/dovecot.conf
  CI_STOP+=("/usr/sbin/dovecot -c $IPTOOLS_ROOT/dovecot/dovecot.conf stop")
fi

# tftpd-hpa (-c: uploads may create files, -p: no extra permission checks)
if ! pgrep -f "in.tftpd.*18069" >/dev/null; then
  /usr/sbin/in.tftpd -L -s -c -p -u root -a 127.0.0.1:18069 $IPTOOLS_TFTP >/dev/null 2>&1 &
  CI_STOP+=("kill $!")
fi

# rexecd and rshd under inetd; the account they run commands as
id ipt053 >/dev/null 2>&1 || useradd -m -s /bin/sh ipt053
echo 'ipt053:ipt053pw' | chpasswd
printf 'localhost root\n127.0.0.1 root\n' > ~ipt053/.rhosts
chown ipt053 ~ipt053/.rhosts && chmod 0600 ~ipt053/.rhosts
cat > $IPTOOLS_ROOT/inetd.conf <<EOF
127.0.0.1:18512 stream tcp nowait root /usr/sbin/in.rexecd in.rexecd
127.0.0.1:18514 stream tcp nowait root /usr/sbin/in.rshd in.rshd
EOF
if ! (exec 3<>/dev/tcp/127.0.0.1/18512) 2>/dev/null; then
  /usr/sbin/inetd -d $IPTOOLS_ROOT/inetd.conf >$IPTOOLS_ROOT/inetd.log 2>&1 &
  CI_STOP+=("kill $!")
fi

# web server
if ! (exec 3<>/dev/tcp/127.0.0.1/18053) 2>/dev/null; then
  python3 -m http.server 18053 --bind 127.0.0.1 --directory $IPTOOLS_WWW >$IPTOOLS_ROOT/www.log 2>&1 &
  CI_STOP+=("kill $!")
fi
for i in 1 2 3 4 5 6 7 8 9 10; do
  (exec 3<>/dev/tcp/127.0.0.1/18143) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/18053) 2>/dev/null && break
  sleep 0.3
done
