#!/bin/sh
# Serveur icecast2 privé pour les tests de diffusion (tests/BroadcastTests.vb), sur 127.0.0.1 seulement.
#   tests/icecast.sh start : écrit sa configuration dans $TMPDIR/mrm-icecast, le lance sur un port libre P
#                            (P+1 reçoit les sources SHOUTcast, montées sur /shoutcast), écrit P dans
#                            $TMPDIR/mrm-icecast/port et affiche "port pid".
#   tests/icecast.sh stop  : arrête ce serveur (par son pid).
# Mot de passe source : mrmsource ; administration : admin / mrmadmin.
set -e
DIR="${TMPDIR:-/tmp}/mrm-icecast"
case "$1" in
start)
    "$0" stop
    mkdir -p "$DIR"
    PORT=$(python3 -c '
import socket
for p in range(18000, 19000, 2):
    try:
        for q in (p, p + 1):
            s = socket.socket(); s.bind(("127.0.0.1", q)); s.close()
        print(p); break
    except OSError:
        pass')
    OWNER=""
    # icecast2 refuse de tourner en root : il passe alors sous l'utilisateur du paquet Debian.
    if [ "$(id -u)" = 0 ]; then
        OWNER="<changeowner><user>icecast2</user><group>icecast</group></changeowner>"
        chown icecast2 "$DIR"
    fi
    cat > "$DIR/icecast.xml" <<XML
<icecast>
    <limits><clients>100</clients><sources>10</sources><source-timeout>10</source-timeout></limits>
    <authentication>
        <source-password>mrmsource</source-password>
        <admin-user>admin</admin-user>
        <admin-password>mrmadmin</admin-password>
    </authentication>
    <hostname>127.0.0.1</hostname>
    <listen-socket>
        <port>$PORT</port>
        <bind-address>127.0.0.1</bind-address>
        <shoutcast-mount>/shoutcast</shoutcast-mount>
    </listen-socket>
    <fileserve>1</fileserve>
    <paths>
        <basedir>/usr/share/icecast2</basedir>
        <logdir>$DIR</logdir>
        <webroot>/usr/share/icecast2/web</webroot>
        <adminroot>/usr/share/icecast2/admin</adminroot>
    </paths>
    <logging><accesslog>access.log</accesslog><errorlog>error.log</errorlog><loglevel>3</loglevel></logging>
    <security><chroot>0</chroot>$OWNER</security>
</icecast>
XML
    icecast2 -c "$DIR/icecast.xml" >"$DIR/stdout.log" 2>&1 &
    echo $! > "$DIR/pid"
    echo "$PORT" > "$DIR/port"
    # Attend que le serveur réponde.
    python3 -c '
import sys, time, urllib.request
for i in range(20):
    try:
        urllib.request.urlopen("http://127.0.0.1:%s/status-json.xsl" % sys.argv[1]); sys.exit(0)
    except OSError:
        time.sleep(0.5)
sys.exit(1)' "$PORT" || { cat "$DIR/stdout.log" "$DIR/error.log" >&2; exit 1; }
    echo "$PORT $(cat "$DIR/pid")"
    ;;
stop)
    [ -f "$DIR/pid" ] && kill "$(cat "$DIR/pid")" 2>/dev/null || true
    rm -f "$DIR/pid" "$DIR/port"
    ;;
*)
    echo "usage: $0 start|stop" >&2; exit 2
    ;;
esac
