#!/usr/bin/env bash
# Builds everything and runs the tests: xunit under Mono, on Xvfb when there is no display, with
# the web service stand-in running and a registry of their own. Ends with "N passed, N failed".
# Runner options go in XUNIT_ARGS (e.g. XUNIT_ARGS="-method NAME").
set -e
cd "$(dirname "$0")"
dotnet build SecurityBrowser.slnx -c Release -nologo -v q >/dev/null
export MONO_REGISTRY_PATH="$(mktemp -d)" HOME="$(mktemp -d)"
started=""
trap 'kill $started 2>/dev/null; wait $started 2>/dev/null' EXIT
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:98
  Xvfb :98 -screen 0 1280x1024x24 >/dev/null 2>&1 &
  started="$!"
  sleep 1
fi
(echo >/dev/tcp/127.0.0.1/8731) 2>/dev/null || { mono stubs/Service/bin/Release/net48/ServiceStandIn.exe >/dev/null & started="$started $!"; sleep 1; }
set +e
# The result is read from xunit's summary: Mono's WinForms may fail in a finalizer as the process
# ends, and now and then crashes natively; a run that ends with no summary is run once more.
for try in 1 2; do
  mono tests/bin/Release/net48/SecurityBrowser.Tests.exe | tee /tmp/securitybrowser-tests.log
  summary=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' /tmp/securitybrowser-tests.log | tail -n 1)
  [ -n "$summary" ] && break
  echo "The test run ended without a summary (Mono crashed); running it again."
done
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read total errors failed <<<"$summary"
echo "$((total - failed)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" = 0 ]
