# Sourced by stubs/start.sh and tests/run.sh: builds the program and the stand-ins, and
# start_standins starts them on this machine (see README.md):
#   NntpServer      the usenet provider, 127.0.0.1:$UMP_NNTP_PORT, account $UMP_NNTP_USER / $UMP_NNTP_PASSWORD,
#                   serving the spool that it builds from tests/fixtures/nntp
#   ServiceStandIn  the product web service, its image host and the licence server, as an HTTP proxy on
#                   127.0.0.1:$UMP_PROXY_PORT that http_proxy and https_proxy point at; its CA is trusted
#                   with cert-sync --user
#   xdg-open        the desktop browser: records each URL in $UMP_BROWSER_LOG
stubs="$(pwd)/stubs"
: "${UMP_NNTP_PORT:=11119}" "${UMP_PROXY_PORT:=18080}" "${UMP_NNTP_USER:=listener}" "${UMP_NNTP_PASSWORD:=secret}"
export UMP_NNTP_PORT UMP_PROXY_PORT UMP_NNTP_USER UMP_NNTP_PASSWORD
dotnet build src/UMP.vbproj -nologo -v q
dotnet build stubs/NntpServer/NntpServer.vbproj -nologo -v q -o stubs/NntpServer/bin
dotnet build stubs/ServiceStandIn/ServiceStandIn.vbproj -nologo -v q -o stubs/ServiceStandIn/bin

# start_standins RUNDIR: starts both servers with their state in RUNDIR and sets the environment the
# player runs in; they stop when the calling shell exits.
start_standins() {
  mkdir -p "$1/standins"
  # Absolute: the callers cd into RUNDIR before the player reads UMP_BROWSER_LOG.
  local run; run="$(cd "$1" && pwd)"
  sh "$stubs/ServiceStandIn/make-certs.sh" "$run/standins/certs" >/dev/null 2>&1
  mono "$stubs/NntpServer/bin/NntpServer.exe" "$UMP_NNTP_PORT" "$stubs/../tests/fixtures/nntp" \
    "$UMP_NNTP_USER" "$UMP_NNTP_PASSWORD" > "$run/standins/nntp.log" 2>&1 &
  local nntp=$!
  mono "$stubs/ServiceStandIn/bin/ServiceStandIn.exe" "$UMP_PROXY_PORT" ACCESS-KEY-ID SECRET-KEY \
    "$run/standins/certs/server.pfx" > "$run/standins/service.log" 2>&1 &
  local service=$!
  trap "kill $nntp $service 2>/dev/null" EXIT
  export PATH="$stubs/ServiceStandIn:$PATH" UMP_BROWSER_LOG="$run/standins/browser.log"
  export http_proxy="http://127.0.0.1:$UMP_PROXY_PORT" https_proxy="http://127.0.0.1:$UMP_PROXY_PORT" no_proxy=""
  export MONO_IOMAP=all LANG=en_US.ISO-8859-1 LC_ALL=en_US.ISO-8859-1
  for i in $(seq 50); do
    (exec 3<>/dev/tcp/127.0.0.1/$UMP_NNTP_PORT) 2>/dev/null && (exec 3<>/dev/tcp/127.0.0.1/$UMP_PROXY_PORT) 2>/dev/null && return 0
    sleep 0.2
  done
  echo "stand-ins did not start; see $run/standins" >&2; return 1
}
