# Sourced by test.sh and start.sh: starts PostgreSQL on loopback and a virtual display when they
# are not running, and exports what Super needs under Mono.
SUPER_PGHOST=${SUPER_PGHOST:-127.0.0.1}
SUPER_PGPORT=${SUPER_PGPORT:-5432}
SUPER_PGUSER=${SUPER_PGUSER:-super}
SUPER_PGPASSWORD=${SUPER_PGPASSWORD:-super}
export SUPER_PGHOST SUPER_PGPORT SUPER_PGUSER SUPER_PGPASSWORD
export MONO_IOMAP=all

as_postgres() { if [ "$(id -u)" = 0 ]; then runuser -u postgres -- "$@"; else sudo -u postgres "$@"; fi; }

if ! pg_isready -q -h "$SUPER_PGHOST" -p "$SUPER_PGPORT"; then
  PGVER=$(ls /usr/lib/postgresql | sort -n | tail -1)
  pg_lsclusters -h | grep -q "^$PGVER main" || as_postgres pg_createcluster "$PGVER" main >/dev/null
  if [ "$(id -u)" = 0 ]; then pg_ctlcluster "$PGVER" main start; else sudo pg_ctlcluster "$PGVER" main start; fi
  for i in $(seq 30); do pg_isready -q -h "$SUPER_PGHOST" -p "$SUPER_PGPORT" && break; sleep 1; done
fi
if [ "$SUPER_PGHOST" = 127.0.0.1 ] || [ "$SUPER_PGHOST" = localhost ]; then
  as_postgres psql -p "$SUPER_PGPORT" -qtAc "SELECT 1 FROM pg_roles WHERE rolname = '$SUPER_PGUSER'" | grep -q 1 ||
    as_postgres psql -p "$SUPER_PGPORT" -qc "CREATE ROLE \"$SUPER_PGUSER\" LOGIN SUPERUSER PASSWORD '$SUPER_PGPASSWORD'"
fi

if [ -z "${DISPLAY:-}" ]; then
  for n in $(seq 90 120); do [ -e /tmp/.X11-unix/X$n ] || [ -e /tmp/.X$n-lock ] || break; done
  Xvfb ":$n" -screen 0 1366x768x24 -nolisten tcp >/dev/null 2>&1 &
  XVFB_PID=$!
  export DISPLAY=":$n"
  trap 'kill $XVFB_PID 2>/dev/null' EXIT
  for i in $(seq 20); do [ -e "/tmp/.X11-unix/X$n" ] && break; sleep 0.5; done
fi
