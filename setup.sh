#!/usr/bin/env bash
# Installs what the program, its build and its tests need on Debian (the .NET SDK builds, Mono
# runs), starts CUPS and makes its PDF queue the default printer: the stand-in for a real
# printer, each printed page a PDF in ~/PDF.
set -e
SUDO=
[ "$(id -u)" = 0 ] || SUDO=sudo
export DEBIAN_FRONTEND=noninteractive
$SUDO apt-get update -q
$SUDO apt-get install -y -q --no-install-recommends mono-complete xvfb xauth sqlite3 cups printer-driver-cups-pdf poppler-utils fonts-dejavu-core
pgrep -x cupsd >/dev/null || $SUDO cupsd
for i in $(seq 30); do lpstat -r >/dev/null 2>&1 && break; sleep 1; done
lpstat -p PDF >/dev/null 2>&1 || $SUDO lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E
$SUDO lpadmin -d PDF
