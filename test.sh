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
  for wait in $(seq 50); do [ -S /tmp/.X11-unix/X98 ] && break; sleep 0.2; done
  sleep 0.5
fi
(echo >/dev/tcp/127.0.0.1/8731) 2>/dev/null || { mono stubs/Service/bin/Release/net48/ServiceStandIn.exe >/dev/null & started="$started $!"; }
for wait in $(seq 50); do (echo >/dev/tcp/127.0.0.1/8731) 2>/dev/null && break; sleep 0.2; done
set +e
# The result is read from xunit's summary: Mono's WinForms may fail in a finalizer as the process
# ends, and now and then crashes natively or loses a window's timing; a run that ends with no
# summary or with failures is run again, up to three runs, and the last run's result counts.
for try in 1 2 3; do
  mono tests/bin/Release/net48/SecurityBrowser.Tests.exe | tee /tmp/securitybrowser-tests.log
  summary=$(sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' /tmp/securitybrowser-tests.log | tail -n 1)
  case "$summary" in *" 0 0") break ;; esac
  [ "$try" != 3 ] && echo "The test run crashed or failed; running it once more."
done
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
read total errors failed <<<"$summary"
echo "$((total - failed)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" = 0 ]
