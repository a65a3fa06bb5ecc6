#!/usr/bin/env bash
# Starts what SLM5 talks to on this machine: CUPS with its PDF printer (each printout lands as a
# PDF in the printing user's ~/PDF) and the mail stand-in from stubs/MailServer on
# localhost:2525 (each message lands as a .eml file in /tmp/slm5-mail). Safe to run more than once.
cd "$(dirname "$0")/.."
if command -v cupsd >/dev/null && [ "$(id -u)" = 0 ]; then
    pgrep -x cupsd >/dev/null || cupsd
    for i in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.1; done
    if ! lpstat -p PDF >/dev/null 2>&1; then
        lpadmin -p PDF -v cups-pdf:/ -E -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
        lpadmin -d PDF
    fi
fi
# The mail server's certificate (CN and subjectAltName localhost), trusted by this machine and Mono.
CERTS=/usr/local/share/slm5-mail
if [ ! -f $CERTS/localhost.pfx ] && [ "$(id -u)" = 0 ]; then
    mkdir -p $CERTS
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=localhost \
        -addext "subjectAltName=DNS:localhost" -keyout $CERTS/localhost.key -out $CERTS/localhost.crt 2>/dev/null
    openssl pkcs12 -export -passout pass: -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 \
        -inkey $CERTS/localhost.key -in $CERTS/localhost.crt -out $CERTS/localhost.pfx
    cp $CERTS/localhost.crt /usr/local/share/ca-certificates/slm5-mail-localhost.crt
    update-ca-certificates >/dev/null
    cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null
fi
if [ -f $CERTS/localhost.pfx ] && ! (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null; then
    [ -f stubs/MailServer/bin/Debug/net48/MailServer.exe ] || dotnet build stubs/MailServer/MailServer.vbproj >/dev/null
    nohup mono stubs/MailServer/bin/Debug/net48/MailServer.exe 2525 $CERTS/localhost.pfx /tmp/slm5-mail > /tmp/slm5-mail.log 2>&1 &
    for i in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null && break; sleep 0.1; done
fi
