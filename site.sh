#!/usr/bin/env bash
# Starts, stops or tests the patient-education site, all on 127.0.0.1:
#   ./site.sh start   builds, creates the database when missing, starts the FTP server,
#                     the FastCGI server (Mono's ASP.NET) and nginx, and prints the page's URL
#   ./site.sh stop    stops what start started
#   ./site.sh test    builds, starts the site, runs the tests, stops the site
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD
run=$top/run
url=http://127.0.0.1:8080/EMR/PatientEducation.aspx?DoCode=D001

stop() {
    [ -f "$run/nginx.pid" ] && nginx -p "$run/" -c "$top/nginx.conf" -s stop 2>/dev/null || true
    for name in fastcgi ftp; do
        [ -f "$run/$name.pid" ] && kill "$(cat "$run/$name.pid")" 2>/dev/null || true
        rm -f "$run/$name.pid"
    done
}

start() {
    stop
    dotnet build src/App.vbproj -nologo -v:q
    mkdir -p "$run/ftp/PatientEducation"
    [ -f src/App_Data/PatientEducation.db ] || sqlite3 src/App_Data/PatientEducation.db < src/App_Data/PatientEducation.sql
    # The user and password that the seeded HospitalSettings row holds.
    /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -w -d "$run/ftp" -u emr -P emr-ftp > "$run/ftp.log" 2>&1 &
    echo $! > "$run/ftp.pid"
    # The code builds paths with backslashes: MONO_IOMAP=all lets them stand.
    MONO_IOMAP=all fastcgi-mono-server4 /applications=/:"$top/src" /socket=tcp:127.0.0.1:9000 > "$run/fastcgi.log" 2>&1 &
    echo $! > "$run/fastcgi.pid"
    nginx -p "$run/" -c "$top/nginx.conf"
    for _ in $(seq 60); do
        curl -sf -o /dev/null "$url" && break
        sleep 1
    done
    echo "The page: $url (./site.sh stop to stop)"
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    test)
        start
        status=0
        dotnet test tests -nologo || status=$?
        stop
        exit $status ;;
    *) echo "usage: $0 start|stop|test" >&2; exit 2 ;;
esac
