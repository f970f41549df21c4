#!/bin/sh
# Builds the program with its stand-ins of stubs/ and readies what they need on this machine:
#   sh run.sh start   starts the program under Mono
#   sh run.sh test    runs the tests
# Run as root: it installs Debian's packages that are missing, starts CUPS and adds its printers.
set -e
cd "$(dirname "$0")"
packages="mono-devel libgdiplus fonts-dejavu-core xvfb xauth gcc make cups cups-client printer-driver-cups-pdf libcups2-dev"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q $packages
fi

# CUPS, with its PDF printer as the default; the tests add a second printer.
if ! lpstat -r | grep -q "is running"; then
    cupsd
    while ! lpstat -r | grep -q "is running"; do sleep 1; done
fi
printers="PDF"
[ "$1" = test ] && printers="PDF Draft"
for printer in $printers; do
    lpstat -p "$printer" >/dev/null 2>&1 || lpadmin -p "$printer" -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
done
lpadmin -d PDF

# Mono runs the program's "\rundll32.exe" as /rundll32.exe.
install -m 755 stubs/rundll32.exe /rundll32.exe

# Paths written with "\" (Readme.txt, the INI file) resolve.
export MONO_IOMAP=all
case "$1" in
    test)
        exec timeout 1800 xvfb-run -a -s "-screen 0 1024x768x24" dotnet test tests/Tests.vbproj ;;
    start)
        dotnet build src/App.vbproj
        cd src/bin/Debug/net48
        if [ -n "$DISPLAY" ]; then exec mono App.exe; fi
        exec xvfb-run -a -s "-screen 0 1024x768x24" mono App.exe ;;
    *)
        echo "usage: sh run.sh start|test" >&2
        exit 2 ;;
esac
