# pluginFile tests: ghostscript (gs) for PS2PDF's Distiller stand-in. Printing goes to the lp stand-in
# (stubs/lp), cmd.exe's copy and openfiles.exe to theirs; the tests put them on the PATH themselves.
if ! command -v gs >/dev/null; then
  for i in 1 2 3 4 5 6; do apt-get install -y -qq ghostscript >/dev/null 2>&1 && break; sleep 10; done
fi
