#!/usr/bin/env bash
# Starts on this machine what BRIRODOR.exe and its tests need: the local MariaDB (reached through
# unixODBC and odbc-mariadb). Safe to run again when they already run.
set -u
if ! mysqladmin ping --silent >/dev/null 2>&1; then
  (service mariadb start || service mysql start) >/dev/null 2>&1 || { mysqld_safe --bind-address=127.0.0.1 >/dev/null 2>&1 & }
  for i in $(seq 1 30); do mysqladmin ping --silent >/dev/null 2>&1 && break; sleep 1; done
fi
mysqladmin ping --silent >/dev/null || { echo "MariaDB did not start" >&2; exit 1; }
# The user BRIRODOR.exe connects as (config.xml Database), with the password constant DBPWD of
# mdlMain.vb as it stands, allowed every database whose name starts with brirodor: the program
# creates its own on first start, and the tests one each.
pwd=$(sed -n 's/.*Const DBPWD = "\(.*\)".*/\1/p' "$(dirname "$0")/../006_BRIRODOR/src/mdlMain.vb")
for h in localhost 127.0.0.1; do
  mysql -e "CREATE USER IF NOT EXISTS 'brirodor'@'$h' IDENTIFIED BY '$pwd'; GRANT ALL PRIVILEGES ON \`brirodor%\`.* TO 'brirodor'@'$h';" || exit 1
done
# The printer: CUPS with a cups-pdf queue "PDF" as the default printer; printed pages land as PDF
# files in ~/PDF of the user who prints. The queue is raw, so landscape pages keep their layout.
grep -q '^Label 2' /etc/cups/cups-pdf.conf || echo 'Label 2' >> /etc/cups/cups-pdf.conf
if ! lpstat -r 2>/dev/null | grep -q 'is running'; then
  /usr/sbin/cupsd
  for i in $(seq 1 10); do lpstat -r 2>/dev/null | grep -q 'is running' && break; sleep 1; done
fi
lpadmin -p PDF -v cups-pdf:/ -E -m raw 2>/dev/null && lpadmin -d PDF || { echo "The cups-pdf printer could not be set up" >&2; exit 1; }
# The stand-in for the carrier's web service (config.xml WebService/@Host points at it).
if ! curl -s -o /dev/null http://127.0.0.1:8089/glsconnect/testReq.php; then
  nohup python3 "$(dirname "$0")/../stubs/webservice/webservice.py" 8089 /tmp/brirodor-webservice >/tmp/brirodor-webservice.log 2>&1 &
  for i in $(seq 1 10); do curl -s -o /dev/null http://127.0.0.1:8089/glsconnect/testReq.php && break; sleep 0.5; done
fi
# The mail servers of consignee e-mails (scripts/mail.sh): SMTP on port 2525, POP3 on 1110.
if ! (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null; then
  bash "$(dirname "$0")/mail.sh" /tmp/brirodor-mail 2525 1110 brirodor brirodor || exit 1
fi
