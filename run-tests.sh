#!/usr/bin/env bash
# Builds both programs and the tests, then runs the tests under Xvfb, in the culture the programs
# were written for, and closes with a line "N passed, N failed".
set -eo pipefail
cd "$(dirname "$0")"
dotnet build FenroRo.slnx -nologo -v q
cd tests/bin
LANG=ko_KR.UTF-8 MONO_IOMAP=all xvfb-run -a -s "-screen 0 1024x768x24" mono xunit.console.exe FenroRo.Tests.dll -noshadow -appdomains denied -parallel none "$@" | tee summary.txt || rc=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' summary.txt | awk '{print "xunit: " $1-$2-$3 " passed, " $2+$3 " failed"}'
exit ${rc:-0}
