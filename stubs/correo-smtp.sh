#!/usr/bin/env bash
# Stands in for the shop's mail server (SMTP, confi_vertical CORREO HOST SALIENTE / PUERTO / SSL): starts Debian's
# python3-aiosmtpd on 127.0.0.1:25 (FrmCorreoE always sends to port 25), without TLS or AUTH (the programs then
# send without logging in). Each message it receives is kept as one file in the Maildir $1 (default ~/Correo), in new/.
dir=${1:-$HOME/Correo}
/usr/bin/python3 -c "import aiosmtpd" 2>/dev/null || { echo "python3-aiosmtpd is not installed: no mail server" >&2; exit 0; }
(exec 3<>/dev/tcp/127.0.0.1/25) 2>/dev/null && exit 0   # already one listening
mkdir -p "$dir"/new "$dir"/cur "$dir"/tmp
nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox "$dir" >/dev/null 2>&1 &
for i in 1 2 3 4 5; do (exec 3<>/dev/tcp/127.0.0.1/25) 2>/dev/null && exit 0; sleep 1; done
echo "the mail server did not start" >&2
