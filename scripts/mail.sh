#!/usr/bin/env bash
# The mail servers of consignee e-mails on this machine, from Debian's packages: aiosmtpd as the
# SMTP server (each mail lands in DIR/Maildir/new) and Dovecot as the POP3 server of "POP3 before
# SMTP", with the one user of DIR/passwd.
#   start: mail.sh DIR SMTPPORT POP3PORT USER PASSWORD      stop: mail.sh DIR stop
set -u
dir=$1
if [ "${2:-}" = stop ]; then
  kill "$(cat "$dir/smtp.pid")" 2>/dev/null; dovecot -c "$dir/dovecot.conf" stop 2>/dev/null; exit 0
fi
mkdir -p "$dir/run" "$dir/home"
chown nobody:nogroup "$dir/home"
echo "$4:{PLAIN}$5" > "$dir/passwd"
cat > "$dir/dovecot.conf" <<CONF
protocols = pop3
listen = 127.0.0.1
base_dir = $dir/run
state_dir = $dir/run
log_path = $dir/dovecot.log
ssl = no
disable_plaintext_auth = no
passdb {
  driver = passwd-file
  args = $dir/passwd
}
userdb {
  driver = static
  args = uid=nobody gid=nogroup home=$dir/home/%u
}
mail_location = maildir:~/Maildir
service pop3-login {
  inet_listener pop3 {
    port = $3
  }
}
CONF
# STARTTLS with DIR/cert.pem (for localhost), and after it AUTH for the same user.
openssl req -x509 -newkey rsa:2048 -nodes -keyout "$dir/key.pem" -out "$dir/cert.pem" -days 2 -subj /CN=localhost -addext subjectAltName=DNS:localhost 2>/dev/null
nohup /usr/bin/python3 - "$dir" "$2" "$4" "$5" >"$dir/smtp.log" 2>&1 <<'PY' &
import ssl, sys, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Mailbox
from aiosmtpd.smtp import AuthResult
d, port, login = sys.argv[1], int(sys.argv[2]), (sys.argv[3].encode(), sys.argv[4].encode())
tls = ssl.create_default_context(ssl.Purpose.CLIENT_AUTH)
tls.load_cert_chain(d + "/cert.pem", d + "/key.pem")
Controller(Mailbox(d + "/Maildir"), hostname="127.0.0.1", port=port, tls_context=tls,
           authenticator=lambda server, session, envelope, mechanism, data: AuthResult(success=(data.login, data.password) == login)).start()
while True:
    time.sleep(60)
PY
echo $! > "$dir/smtp.pid"
dovecot -c "$dir/dovecot.conf" || exit 1
for i in $(seq 1 20); do
  (exec 3<>"/dev/tcp/127.0.0.1/$2") 2>/dev/null && (exec 3<>"/dev/tcp/127.0.0.1/$3") 2>/dev/null && exit 0
  sleep 0.5
done
echo "The mail servers did not start" >&2; exit 1
