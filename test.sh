#!/usr/bin/env bash
# Installs what DietaryBurdenCalculator and its tests need (as root, Debian), starts the cups-pdf
# printer the print tests print to, builds, and runs the tests on a virtual display.
set -eu
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-complete xvfb fp-utils sqlite3 cups printer-driver-cups-pdf poppler-utils > /dev/null
pgrep -x cupsd > /dev/null || cupsd
for i in $(seq 50); do lpstat -r > /dev/null 2>&1 && break; sleep 0.2; done
lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpoptions -d PDF > /dev/null
# -noreset: the tests' first X connection closes again; a resetting Xvfb then now and then refuses the next one.
MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" dotnet test tests/Tests.vbproj
