# Sourced by the README's commands and .ci/run: installs what is missing, starts Xvfb where no
# DISPLAY is set, and starts the printer stand-in (stubs/printer.sh).
pkgs="mono-complete xvfb cups printer-driver-cups-pdf"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
    apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y $pkgs || return 1
fi
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :99 -screen 0 1600x1200x24 >/dev/null 2>&1 &
    export DISPLAY=:99
    sleep 2
fi
bash "$(dirname "${BASH_SOURCE[0]}")/stubs/printer.sh"
