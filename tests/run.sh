#!/usr/bin/env bash
# Builds EmailAddressFinder.sln and runs every test with the xunit console runner under Mono
# (under Xvfb when there is no $DISPLAY). Closes with "N passed, N failed"; exits non-zero on any failure.
# Extra arguments go to the xunit console (e.g. -class EmailAddressFinder.Tests.SomeTests).
set -u
cd "$(dirname "$0")/.."
ART="$PWD/artifacts"
mkdir -p "$ART" && : >"$ART/build.log"
NUGET="${NUGET_PACKAGES:-$HOME/.nuget/packages}"
build() { dotnet build "$@" --artifacts-path "$ART" -nologo -v q >>"$ART/build.log" 2>&1; }
errors() { grep -E ': error ' "$ART/build.log" | sed -E "s|$PWD/||g" | sort -u; }

if ! build EmailAddressFinder.sln; then
  errors | head -40; echo "build failed ($(errors | wc -l) errors, see artifacts/build.log)"; exit 1
fi

XUNIT="$NUGET/xunit.runner.console/2.9.3/tools/net452/xunit.console.exe"
cmd=(mono "$XUNIT" "$ART/bin/EmailAddressFinder.Tests/debug/EmailAddressFinder.Tests.dll" -nologo -noshadow -parallel none "$@")
[ -z "${DISPLAY:-}" ] && cmd=(xvfb-run -a -s "-screen 0 1280x1024x24" "${cmd[@]}")
rm -rf "$ART/home" && mkdir -p "$ART/home"   # a fresh HOME: no settings or licence files left from other runs
HOME="$ART/home" MONO_IOMAP=all timeout 2700 "${cmd[@]}" 2>&1 | grep -v '^Could not set X locale modifiers' | tee "$ART/test.log"
rc=${PIPESTATUS[0]}

sum=$(grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' "$ART/test.log" | tail -1)
[ -n "$sum" ] || { echo "the test runner gave no summary (exit code $rc)"; exit 1; }
read -r total errs failed skipped <<<"$(tr -cs '0-9' ' ' <<<"$sum")"
[ "$total" -gt 0 ] || { echo "ran no test"; exit 1; }
line="$((total - failed - skipped)) passed, $((failed + errs)) failed"
[ "$skipped" -gt 0 ] && line="$line, $skipped skipped"
echo "$line"
[ "$((failed + errs))" -eq 0 ] && [ "$rc" -eq 0 ]
