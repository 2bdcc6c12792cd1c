# Sourced by tools/test.sh and tools/start.sh: installs what is missing (Mono, Xvfb), starts the
# database stand-in and, when there is no display, a virtual one.
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb
fi
bash "$(dirname "${BASH_SOURCE[0]}")/db.sh"
export LANG=pl_PL.UTF-8 MONO_IOMAP=all DOTNET_CLI_TELEMETRY_OPTOUT=1 DOTNET_NOLOGO=1
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    if ! xdpyinfo -display "$DISPLAY" >/dev/null 2>&1 && ! pgrep -f "Xvfb $DISPLAY" >/dev/null; then
        (Xvfb "$DISPLAY" -screen 0 1280x1024x24 >/dev/null 2>&1 &)
        sleep 2
    fi
fi
