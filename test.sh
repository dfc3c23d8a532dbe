#!/usr/bin/env bash
# Builds every part in Parts.sln and runs every test project under Mono inside Xvfb.
# Usage: bash test.sh [filter]   (filter: a part number such as 001 runs only that test project)
# Ends with the line "N passed, N failed" summed over the test projects; exits non-zero on a failure.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all
# A Mono process that crashed natively ends at once rather than first attaching gdb to itself, which can hang under load.
export MONO_DEBUG=no-gdb-backtrace
. stubs/mono-pty.sh
log=$(mktemp -d "${TMPDIR:-/tmp}/test-logs.XXXXXX")
if ! dotnet build Parts.sln -nologo -v q -clp:ErrorsOnly > "$log/build.txt" 2>&1; then
    cat "$log/build.txt"; echo "0 passed, 1 failed"; exit 1
fi
passed=0; failed=0
for proj in tests/*/*.vbproj; do
    case "$proj" in *"${1:-}"*) ;; *) continue ;; esac
    name=$(basename "$(dirname "$proj")")
    for run in 1 2; do
        # Each test project gets its own Xvfb: -displayfd has it pick a free display and write its number once it takes clients;
        # -noreset keeps it from resetting whenever its last client leaves, a reset that refused the test host's display under load.
        Xvfb -displayfd 3 -screen 0 1280x1024x24 -nolisten tcp -noreset 3> "$log/$name.display" 2> "$log/$name.xvfb.txt" &
        xvfb=$!
        for i in $(seq 300); do [ -s "$log/$name.display" ] || ! kill -0 $xvfb 2>/dev/null && break; sleep 0.1; done
        # -k: a test host that a crash left hanging is killed, so that it holds no port or pty for the second run.
        DISPLAY=:$(head -1 "$log/$name.display") timeout -k 10 900 dotnet test "$proj" --no-build -nologo > "$log/$name.txt" 2>&1
        rc=$?
        kill $xvfb 2>/dev/null; wait $xvfb 2>/dev/null
        # libgdiplus at times crashes the test host natively (seen: a double free in GdipDeleteFont, under load).
        # A test host that crashed or reached the timeout, with no test failed, is run once more; a failed test is not.
        [ $run -eq 1 ] && [ $rc -ne 0 ] && ! grep -aqE '^\s+Failed \S' "$log/$name.txt" || break
        grep -aq 'Test host process crashed' "$log/$name.txt" || [ $rc -eq 124 ] || [ $rc -eq 137 ] || break
        echo "$name: the test host crashed or reached the 900 s timeout (exit $rc); run once more. The first run's crash lines:"
        sed -n '/Test host process crashed/,/Test Run Aborted/p' "$log/$name.txt" | head -30
    done
    [ $rc -ne 0 ] && grep -q "Could not open display" "$log/$name.txt" && cat "$log/$name.xvfb.txt"
    line=$(grep -aE '(Passed|Failed)! +- Failed:' "$log/$name.txt" | tail -1)
    p=$(echo "$line" | sed -n 's/.*Passed: *\([0-9]*\).*/\1/p'); f=$(echo "$line" | sed -n 's/.*Failed: *\([0-9]*\),.*/\1/p')
    [ -n "$p" ] || p=0
    [ -n "$f" ] || f=0
    if [ $rc -ne 0 ] && [ "$f" -eq 0 ]; then f=1; fi   # a crash, a hang or an aborted run counts as a failure
    [ $rc -ne 0 ] && grep -aE -B1 -A4 '^\s+Error Message' "$log/$name.txt" | head -60
    echo "$name: $p passed, $f failed"
    passed=$((passed + p)); failed=$((failed + f))
done
echo "$passed passed, $failed failed"
[ $failed -eq 0 ]
