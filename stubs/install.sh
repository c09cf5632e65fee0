#!/usr/bin/env bash
# Installs from Debian's packages what the build, the program and its stand-ins need, where missing.
need=
for package in mono-complete xvfb mariadb-server odbc-mariadb unixodbc openssl; do
  dpkg -s "$package" >/dev/null 2>&1 || need="$need $package"
done
if [ -n "$need" ]; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need
fi
