# moto_server on 127.0.0.1:18063: a local S3 and Glacier for pluginWebServices (063) and triggerAwsGlacier (072).
# moto comes from pip (python3 -m moto.server or the moto_server script); Debian has no package for it.
# AWS_ENDPOINT_URL points the Glacier stand-in (and any AWS client that reads it) at the server; the
# credentials are dummies moto accepts.
export AWS_ENDPOINT_URL=http://127.0.0.1:18063 AWS_ACCESS_KEY_ID=testing AWS_SECRET_ACCESS_KEY=testing AWS_DEFAULT_REGION=us-east-1
if ! (exec 3<>/dev/tcp/127.0.0.1/18063) 2>/dev/null; then
  _moto=""
  for py in python3 /root/.pyenv/shims/python3 /usr/local/bin/python3 /usr/bin/python3; do
    command -v "$py" >/dev/null 2>&1 && "$py" -c "import moto.server" >/dev/null 2>&1 && { _moto="$py -m moto.server"; break; }
  done
  if [ -z "$_moto" ]; then
    echo "moto.sh: moto is not installed (pip install 'moto[server]'); S3/Glacier tests will fail" >&2
  else
    $_moto -H 127.0.0.1 -p 18063 >/tmp/moto-18063.log 2>&1 &
    CI_STOP+=("kill $!")
    for i in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/18063) 2>/dev/null && break; sleep 0.2; done
  fi
fi
