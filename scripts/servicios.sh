# Starts what the program and its tests need; source it: `. scripts/servicios.sh`.
# A display: Xvfb on :99 where none is set.
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    if ! pgrep -f "Xvfb :99" >/dev/null; then
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        sleep 1
    fi
fi
export MONO_IOMAP=all
