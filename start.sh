#!/bin/bash
# Builds the site, then serves it on http://127.0.0.1:8080/: ASP.NET under Mono's FastCGI server, behind nginx.
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj
fastcgi-mono-server4 /applications=/:src /socket=tcp:127.0.0.1:9000 &
trap "kill $!" EXIT
nginx -p "$PWD/" -c nginx.conf -g 'daemon off;'
