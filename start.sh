#!/usr/bin/env bash
# Starts WeldeVio as the shop runs it each day, here on this machine: builds it, brings up the
# SQL Server stand-in (database run/ShopDb.sqlite, made from src/Database/ShopDb.sql the first
# time), the mail server (mail lands in run/mail/new) and Xvfb, then runs WeldeVio.exe under
# Mono in run/, where labels, reports and the log (labels/log.txt) land. The program ends itself.
set -eu
cd "$(dirname "$0")"
dotnet build src -nologo -v q
dotnet build stubs/SqlServer -nologo -v q
mkdir -p run/labels run/reports
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 11433 run/ShopDb.sqlite src/Database/ShopDb.sql &
sql=$!
/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox run/mail &
smtp=$!
trap 'kill $sql $smtp' EXIT
for port in 11433 2525; do
  until (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null; do sleep 0.2; done
done
cd run
xvfb-run -a mono ../src/bin/Debug/net48/WeldeVio.exe
