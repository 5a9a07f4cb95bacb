# Web application App (045_ASP): its tests serve the site through 045_ASP/src/serve.sh, i.e. xsp's
# FastCGI host fastcgi-mono-server4 behind nginx (Debian's xsp4 4.2 does not start on Mono 6.8).
# Only installs; each test starts and stops its own server on a free port.
if ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null; then
  apt-get install -y -qq mono-fastcgi-server4 nginx-light >/dev/null 2>&1 ||
    { apt-get update -qq && apt-get install -y -qq mono-fastcgi-server4 nginx-light >/dev/null; }
fi
