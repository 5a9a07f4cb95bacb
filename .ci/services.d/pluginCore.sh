# pluginCore tests: a Python web server on 127.0.0.1 for WebDownload/WebUpload (GET serves the files of
# $PLUGINCORE_WWW, POST/PUT store an upload there).
export PLUGINCORE_WWW=/tmp/pluginCore-www PLUGINCORE_URL=http://127.0.0.1:18050
mkdir -p "$PLUGINCORE_WWW"
if ! (exec 3<>/dev/tcp/127.0.0.1/18050) 2>/dev/null; then
  python3 tests/pluginCore.Tests/webserver.py 18050 "$PLUGINCORE_WWW" >/tmp/pluginCore-www.log 2>&1 &
  CI_STOP+=("kill $!")
  for i in 1 2 3 4 5 6 7 8 9 10; do (exec 3<>/dev/tcp/127.0.0.1/18050) 2>/dev/null && break; sleep 0.3; done
fi
