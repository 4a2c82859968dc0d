# Starts what the program and its tests need; source it from the checkout: `. scripts/servicios.sh`.
# PostgreSQL (a cluster of its own on 127.0.0.1:55432), the SQL Server stand-in (stubs/SqlServer,
# on 127.0.0.1:14333, the port of the connection string in src/App.config) and, where no display
# is set, Xvfb on :99. The database elravia is made and loaded from db/ when it does not exist.
ELRAVIA_PG=${ELRAVIA_PG:-/tmp/elravia-pg}
PGBIN=$(ls -d /usr/lib/postgresql/*/bin | tail -1)
if [ ! -d "$ELRAVIA_PG" ]; then
    mkdir -p "$ELRAVIA_PG" && chown postgres "$ELRAVIA_PG"
    runuser -u postgres -- "$PGBIN/initdb" -D "$ELRAVIA_PG" -U postgres --auth=trust --locale=C -E UTF8 >/dev/null
fi
if ! runuser -u postgres -- "$PGBIN/pg_ctl" -D "$ELRAVIA_PG" status >/dev/null 2>&1; then
    runuser -u postgres -- "$PGBIN/pg_ctl" -D "$ELRAVIA_PG" -w -l "$ELRAVIA_PG/log" \
        -o "-p 55432 -k /tmp -c listen_addresses=127.0.0.1" start >/dev/null
fi
PSQL="psql -h 127.0.0.1 -p 55432 -U postgres -v ON_ERROR_STOP=1 -q"
NUEVA=0
if [ -z "$($PSQL -tAc "select 1 from pg_database where datname='elravia'")" ]; then
    $PSQL -c "create database elravia" && NUEVA=1
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/14333) 2>/dev/null; then
    dotnet build stubs/SqlServer/SqlServer.vbproj -v q -nologo >/dev/null
    nohup mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 14333 \
        "Host=127.0.0.1;Port=55432;Username=postgres;Database=elravia" >/tmp/elravia-sqlserver.log 2>&1 &
    for i in $(seq 60); do (exec 3<>/dev/tcp/127.0.0.1/14333) 2>/dev/null && break; sleep 0.5; done
fi
if [ "$NUEVA" = 1 ]; then
    for f in db/schema.sql db/schema.pg.sql db/seed.sql; do $PSQL -d elravia -f "$f"; done
fi
# A display: Xvfb on :99 where none is set.
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    if ! pgrep -f "Xvfb :99" >/dev/null; then
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        sleep 1
    fi
fi
export MONO_IOMAP=all
