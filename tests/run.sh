#!/usr/bin/env bash
# Builds everything and runs all tests under Mono and Xvfb against the MariaDB stand-in on loopback.
set -uo pipefail
cd "$(dirname "$0")/.."
if ! mysqladmin ping --silent 2>/dev/null; then
  service mariadb start >/dev/null || { mkdir -p /run/mysqld && chown mysql: /run/mysqld && (mysqld_safe --bind-address=127.0.0.1 >/dev/null 2>&1 &); }
  for i in $(seq 30); do mysqladmin ping --silent 2>/dev/null && break; sleep 1; done
fi
mysql -e "CREATE DATABASE IF NOT EXISTS analyse;
  CREATE DATABASE IF NOT EXISTS analyse2;
  CREATE USER IF NOT EXISTS 'analyse'@'localhost' IDENTIFIED BY 'analyse';
  CREATE USER IF NOT EXISTS 'analyse'@'127.0.0.1' IDENTIFIED BY 'analyse';
  GRANT ALL ON analyse.* TO 'analyse'@'localhost'; GRANT ALL ON analyse.* TO 'analyse'@'127.0.0.1';
  GRANT ALL ON analyse2.* TO 'analyse'@'localhost'; GRANT ALL ON analyse2.* TO 'analyse'@'127.0.0.1';" || exit 1
dotnet build tests/AnalyseTool.Tests.vbproj -c Release -nologo -v q -clp:ErrorsOnly || exit 1
runner=$(find "$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')" -path '*xunit.runner.console/2.9.3/tools/net48/xunit.console.exe' | head -n 1)
export MONO_IOMAP=all HOME=$(mktemp -d)
cd tests/bin/Release/net48
xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" AnalyseTool.Tests.dll -parallel none -noshadow | tee "$HOME/xunit.log"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$HOME/xunit.log" | tail -n 1 |
  awk '{print $1 - $3 - $4 " passed, " $3 + $2 " failed, " $4 " skipped"}'
exit $rc
