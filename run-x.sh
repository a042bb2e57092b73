#!/usr/bin/env bash
# Runs a command in an X display of its own (Xvfb) with a window manager (Debian's openbox), as on
# a desktop: Mono raises Form.Activated only when a window manager runs. The command starts once
# the window manager has taken the display.  Usage: ./run-x.sh mono bin/APWR.exe
exec xvfb-run -a sh -c 'openbox >/dev/null 2>&1 &
i=0; until xprop -root _NET_SUPPORTING_WM_CHECK 2>/dev/null | grep -q window || [ $i -ge 100 ]; do sleep 0.1; i=$((i + 1)); done
exec "$@"' sh "$@"
