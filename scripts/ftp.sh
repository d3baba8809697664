#!/usr/bin/env bash
# The updater's FTP server for runs and tests: Debian's vsftpd on 127.0.0.1:21, with the user names
# and passwords of the programs' settings as virtual users (pam_userdb), read only, each in its own folder:
#   FTP_USER             raiz/                      (MelmeTec's DescargarInstalador: public_html/version/Instalador.exe)
#   api@api.example      raiz/public_html/          (Instalador: lists and downloads version/)
#   version@ftp.example  raiz/public_html/version/  (Instalador's hidden Button2)
#   ftpuser              raiz/public_html/version/  (Instalador's hidden Button1: lists it)
# The version folder holds the built Instalador.exe and the files of the new version (MelmeTec.exe
# and its .config from src/bin/Debug/). This script does not build.
#
#   scripts/ftp.sh start    fill the version folder afresh and start vsftpd
#   scripts/ftp.sh stop     stop it
#
# State (folders, config, pid, log) lives in $MELMETEC_FTP_RUN (default /tmp/melmetec-ftp).
set -euo pipefail

ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
RUN="${MELMETEC_FTP_RUN:-/tmp/melmetec-ftp}"
RAIZ="$RUN/raiz"
VERSION="$RAIZ/public_html/version"
PIDFILE="$RUN/vsftpd.pid"
PAM=/etc/pam.d/melmetec-ftp

answers() { curl -s -m 3 -o /dev/null --user FTP_USER:FTP_PASSWORD ftp://127.0.0.1/; }

stop() {
    if [ -f "$PIDFILE" ]; then
        local pid; pid="$(cat "$PIDFILE")"
        kill "$pid" 2>/dev/null || true
        for _ in $(seq 1 20); do kill -0 "$pid" 2>/dev/null || break; sleep 0.25; done
        rm -f "$PIDFILE"
        echo "vsftpd stopped (pid $pid)"
    fi
}

start() {
    stop
    # The package's own service (started when it was installed) would hold port 21.
    if [ -x /etc/init.d/vsftpd ] && pidof vsftpd >/dev/null; then service vsftpd stop >/dev/null 2>&1 || true; fi
    rm -rf "$RAIZ"
    mkdir -p "$VERSION" "$RUN/usuarios" /var/run/vsftpd/empty
    chmod 755 "$RUN"
    for f in Instalador.exe MelmeTec.exe MelmeTec.exe.config; do
        cp "$ROOT/src/bin/Debug/$f" "$VERSION/"
    done
    printf '%s\n' FTP_USER FTP_PASSWORD api@api.example API_PASSWORD_PLACEHOLDER version@ftp.example FTP_PASSWORD_PLACEHOLDER ftpuser FTP_PASSWORD_PLACEHOLDER >"$RUN/usuarios.txt"
    rm -f "$RUN/usuarios.db"
    db_load -T -t hash -f "$RUN/usuarios.txt" "$RUN/usuarios.db"
    echo "local_root=$RAIZ" >"$RUN/usuarios/FTP_USER"
    echo "local_root=$RAIZ/public_html" >"$RUN/usuarios/api@api.example"
    echo "local_root=$VERSION" >"$RUN/usuarios/version@ftp.example"
    echo "local_root=$VERSION" >"$RUN/usuarios/ftpuser"
    printf 'auth required pam_userdb.so db=%s\naccount required pam_userdb.so db=%s\n' "$RUN/usuarios" "$RUN/usuarios" >"$PAM"
    cat >"$RUN/vsftpd.conf" <<CONF
listen=YES
listen_address=127.0.0.1
listen_port=21
background=NO
anonymous_enable=NO
local_enable=YES
guest_enable=YES
guest_username=ftp
virtual_use_local_privs=YES
write_enable=NO
chroot_local_user=YES
pam_service_name=melmetec-ftp
user_config_dir=$RUN/usuarios
secure_chroot_dir=/var/run/vsftpd/empty
seccomp_sandbox=NO
isolate=NO
isolate_network=NO
vsftpd_log_file=$RUN/vsftpd.log
CONF
    if answers; then echo "something else already answers on ftp://127.0.0.1/" >&2; exit 1; fi
    setsid vsftpd "$RUN/vsftpd.conf" </dev/null >>"$RUN/vsftpd.out" 2>&1 &
    echo $! >"$PIDFILE"
    for _ in $(seq 1 40); do
        if answers; then echo "vsftpd answers on ftp://127.0.0.1/ (pid $(cat "$PIDFILE"), version folder $VERSION)"; return 0; fi
        sleep 0.25
    done
    echo "vsftpd did not answer; see $RUN/vsftpd.out" >&2
    exit 1
}

case "${1:-}" in
    start) start ;;
    stop) stop ;;
    *) sed -n '2,13p' "$0" | sed 's/^# \{0,1\}//'; exit 2 ;;
esac
