#!/usr/bin/env bash
# ./run.sh start : builds the program and starts it in work/ (git-ignored), with MariaDB and the schema.
# ./run.sh test  : builds the program and its tests and runs them under Xvfb.
set -e
cd "$(dirname "$0")"
top=$PWD

# Starts MariaDB where it is not running, then loads the schema.
adatbazis() {
    if ! mariadb -e 'SELECT 1' >/dev/null 2>&1; then
        service mariadb start >/dev/null
        for _ in $(seq 30); do mariadb -e 'SELECT 1' >/dev/null 2>&1 && break; sleep 1; done
    fi
    mariadb < "$top/src/leltar.sql"
}

# Runs the command on the display there is, else on an Xvfb of its own.
kijelzon() {
    if [ -z "$DISPLAY" ]; then
        local szam
        szam=$(mktemp)
        Xvfb -displayfd 3 -screen 0 1600x1024x24 -nolisten tcp 3>"$szam" 2>/dev/null &
        trap "kill $! 2>/dev/null" EXIT
        for _ in $(seq 100); do [ -s "$szam" ] && break; sleep 0.1; done
        export DISPLAY=:$(cat "$szam")
        rm -f "$szam"
    fi
    "$@"
}

# Lays the stand-ins of stubs/ out in the current folder where the program calls them: each
# outside program under its flat name with backslashes and under the same path as folders (VB's
# Shell), the ones that Process.Start calls under /Program Files/ with a trailing space, and cmd
# on the PATH.
allasok() {
    local hely cel
    for hely in 'c:\ext\rsh.exe' 'c:\ext\rsh' 'c:\ext\putty.exe' 'C:\Program Files\UltraVNC\vncviewer.exe'; do
        case "$hely" in *rsh*) cel=$top/stubs/rsh ;; *) cel=$top/stubs/viewer ;; esac
        ln -sfn "$cel" "$hely"
        mkdir -p "$(dirname "${hely//\\//}")"
        ln -sfn "$cel" "${hely//\\//}"
    done
    mkdir -p "/Program Files/MelnezoSM/Work" "/Program Files/UltraVNC" bin
    ln -sfn "$top/stubs/viewer" "/Program Files/MelnezoSM/Work/vncviewer.exe "
    ln -sfn "$top/stubs/rsh" "/Program Files/MelnezoSM/Work/rsh.exe "
    ln -sfn "$top/stubs/viewer" "/Program Files/UltraVNC/vncviewer.exe "
    ln -sfn "$top/stubs/cmd" bin/cmd
    export PATH=$PWD/bin:$PATH
}

case "$1" in
start)
    adatbazis
    dotnet build src/PriviTor.vbproj -nologo -v q
    mkdir -p work && cd work
    allasok
    kijelzon mono "$top/src/bin/Debug/net48/PriviTor.exe"
    ;;
test)
    adatbazis
    mariadb < tests/leltar_teszt.sql
    dotnet build tests/PriviTor.Tests/PriviTor.Tests.vbproj -nologo -v q
    rm -rf tests/work && mkdir -p tests/work && cd tests/work
    allasok
    csomagok=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
    kijelzon mono "$csomagok/nunit.consolerunner/3.16.3/tools/nunit3-console.exe" \
        "$top/tests/PriviTor.Tests/bin/Debug/net48/PriviTor.Tests.dll" --result=eredmeny.xml > konzol.txt || true
    cat konzol.txt
    grep -o 'Test Count: [0-9]*, Passed: [0-9]*, Failed: [0-9]*' konzol.txt |
        sed 's/.*Passed: \([0-9]*\), Failed: \([0-9]*\)/\1 passed, \2 failed/'
    grep -q 'Overall result: Passed' konzol.txt
    ;;
*)
    echo "usage: ./run.sh start|test" >&2
    exit 2
    ;;
esac
