# pluginMail tests, on 127.0.0.1: an SMTP sink :18025 that keeps what it receives in $PLUGINMAIL_SMTPBOX
# (AUTH account mail054/smtp054pw, not required), and the Exchange / Office 365 PowerShell endpoint
# stand-in :18054 (account admin054/ps054pw), which logs the commands it gets to $PLUGINMAIL_PSLOG.
export PLUGINMAIL_ROOT=/tmp/pluginMail
export PLUGINMAIL_SMTP=127.0.0.1 PLUGINMAIL_SMTPPORT=18025 PLUGINMAIL_SMTPBOX=$PLUGINMAIL_ROOT/smtp
export PLUGINMAIL_PSURL=http://127.0.0.1:18054 PLUGINMAIL_PSLOG=$PLUGINMAIL_ROOT/exchange.log
if ! dpkg -s python3-aiosmtpd >/dev/null 2>&1; then
  for i in 1 2 3; do
    { [ $i -gt 1 ] || apt-get update -qq; } && apt-get -o DPkg::Lock::Timeout=300 install -y -qq python3-aiosmtpd >/dev/null 2>&1 && break
    sleep 5
  done
fi
mkdir -p $PLUGINMAIL_SMTPBOX
if ! (exec 3<>/dev/tcp/127.0.0.1/18025) 2>/dev/null; then
  /usr/bin/python3 tests/pluginMail.Tests/smtpsink.py 18025 $PLUGINMAIL_SMTPBOX mail054 smtp054pw >$PLUGINMAIL_ROOT/smtp.log 2>&1 &
  CI_STOP+=("kill $!")
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/18054) 2>/dev/null; then
  /usr/bin/python3 tests/pluginMail.Tests/exchange.py 18054 $PLUGINMAIL_PSLOG admin054 ps054pw >$PLUGINMAIL_ROOT/exchange.out 2>&1 &
  CI_STOP+=("kill $!")
fi
for i in 1 2 3 4 5 6 7 8 9 10; do
  (exec 3<>/dev/tcp/127.0.0.1/18025) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/18054) 2>/dev/null && break
  sleep 0.3
done
