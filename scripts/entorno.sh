# The environment MineLio runs in on Linux (sourced by scripts/iniciar and .ci/run): the drive
# "C:" is the real folder /C, Program Files under it, backslash paths through MONO_IOMAP, and the
# stand-ins for the servers the program talks to (README, "Stand-ins").
export MONO_IOMAP=all
export programfiles="/C/Program Files"
unset processor_architecture
export MINELIO_TMP=${MINELIO_TMP:-/tmp/minelio}
export MINELIO_DESCARGAS="$MINELIO_TMP/descargas"   # what the download server serves
mkdir -p /C "$MINELIO_DESCARGAS"
grep -q 'appserver.example' /etc/hosts || echo '127.0.0.1 appserver.example' >> /etc/hosts
_root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)

start_stand_ins() {
  dotnet build "$_root/stubs/SqlServer/SqlServer.vbproj" -c Release -nologo -v q >/dev/null &&
  dotnet build "$_root/stubs/ServicioLicencias/ServicioLicencias.vbproj" -c Release -nologo -v q >/dev/null ||
    { echo "stand-ins failed to build"; return 1; }
  rm -rf "$MINELIO_TMP/sql"
  mono "$_root/stubs/SqlServer/bin/Release/net48/SqlServerStandIn.exe" "$_root/src" "$MINELIO_TMP/sql" >"$MINELIO_TMP/sql.log" 2>&1 &
  _pids="$!"
  mono "$_root/stubs/ServicioLicencias/bin/Release/net48/ServicioLicencias.exe" >"$MINELIO_TMP/licencias.log" 2>&1 &
  _pids="$_pids $!"
  python3 -m http.server 80 --bind 127.0.0.1 --directory "$MINELIO_DESCARGAS" >"$MINELIO_TMP/descargas.log" 2>&1 &
  _pids="$_pids $!"
  for port in 1433 9100 80; do
    for _ in $(seq 50); do (echo >/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
  done
  # The printer: CUPS with its PDF printer as the default queue, each page a PDF in $HOME/PDF.
  if ! pgrep -x cupsd >/dev/null; then
    cupsd -f >"$MINELIO_TMP/cups.log" 2>&1 &
    _pids="$_pids $!"
    for _ in $(seq 50); do lpstat -r | grep -q 'is running' && break; sleep 0.2; done
  fi
  lpstat -p PDF >/dev/null 2>&1 || { lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd &&
    lpadmin -d PDF; } 2>/dev/null || echo "the printer stand-in could not be set up"
}

# The packages of the printer stand-in that this machine lacks (Debian's CUPS and its PDF printer).
impresora_faltante() {
  command -v cupsd >/dev/null || echo cups-daemon
  command -v lpadmin >/dev/null || echo cups-client
  [ -e /usr/lib/cups/backend/cups-pdf ] || echo printer-driver-cups-pdf
}

stop_stand_ins() { [ -n "${_pids:-}" ] && kill $_pids 2>/dev/null; true; }
