# pluginTools tests: openssl makes the certificates and CMS messages of the partner's side, curl is the
# program the Curl command runs. No server: the tests start their own HTTP stand-ins on 127.0.0.1:18049.
if ! command -v openssl >/dev/null || ! command -v curl >/dev/null; then
  for i in 1 2 3; do
    { [ $i -gt 1 ] || apt-get update -qq; } && apt-get -o DPkg::Lock::Timeout=300 install -y -qq openssl curl >/dev/null 2>&1 && break
    sleep 5
  done
fi
