#!/usr/bin/env bash
# Starts what SLM5 talks to on this machine: CUPS with its PDF printer (each printout lands as a
# PDF in $HOME/PDF). Safe to run more than once.
if command -v cupsd >/dev/null && [ "$(id -u)" = 0 ]; then
    pgrep -x cupsd >/dev/null || cupsd
    for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
    if ! lpstat -p PDF >/dev/null 2>&1; then
        lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
        lpadmin -d PDF
    fi
fi
