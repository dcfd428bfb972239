#!/usr/bin/env bash
# Starts the program as its users run it, with the stand-ins of what can't be had here:
# SQL Server (stubs/SqlServer), the maker's web services (stubs/WebServices), the licence server
# (stubs/Licenca; SEM_LICENCA=1 leaves it out, and the program then logs that the check can't be
# made and goes on), and the printers (CUPS with cups-pdf, one queue a printer name of the
# configuration; pages land as PDF files in ~/PDF of the user who runs this, /root/PDF for root)
# and the SAT device (stubs/Sat, libsatstub.so beside the exe). The program runs maximized on a
# 1024x768 Xvfb with the openbox window manager (or on the DISPLAY given), as the computer PDV01,
# in pt-BR.
#   bash stubs/start.sh            PDV_DADOS=/tmp/pdv (default) keeps the stand-ins' data
set -euo pipefail
cd "$(dirname "$0")/.."
raiz=$PWD
dados=${PDV_DADOS:-/tmp/pdv}
mkdir -p "$dados"

dotnet build pdvtouchrestaurante.slnx -nologo -v q -clp:ErrorsOnly
dotnet build 003_pdvtouchrestaurante/src/pdvtouchrestaurante.vbproj -nologo -v q -clp:ErrorsOnly
exe=$raiz/003_pdvtouchrestaurante/src/bin/Debug/net48
mkdir -p stubs/IoMap/bin
gcc -shared -fPIC -O2 -o stubs/IoMap/bin/libiomap.so stubs/IoMap/iomap.c stubs/Balanca/modem.c -ldl
gcc -shared -fPIC -O2 -o "$exe/libsatstub.so" stubs/Sat/sat.c
export LANG=pt_BR.UTF-8 LD_PRELOAD=$raiz/stubs/IoMap/bin/libiomap.so

pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
espera() { for i in $(seq 100); do (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null && return; sleep 0.2; done; echo "porta $1 não abriu" >&2; exit 1; }

novo=0; [ -f "$dados/sql/sellerio_evvivo.db" ] || novo=1
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll --port 1433 --data "$dados/sql" > "$dados/sql.log" 2>&1 & pids+=($!)
dotnet stubs/WebServices/bin/Debug/net10.0/WebServices.dll --port 8085 --data "$dados/ws" > "$dados/ws.log" 2>&1 & pids+=($!)
if [ "${SEM_LICENCA:-0}" != 1 ]; then
  dotnet stubs/Licenca/bin/Debug/net10.0/Licenca.dll --port 8086 > "$dados/licenca.log" 2>&1 & pids+=($!)
  espera 8086
fi
espera 1433; espera 8085
# The scale (serial): BalancaPorta /tmp/pdv-balanca; the weight it answers is in $dados/peso.
[ -f "$dados/peso" ] || echo "0,850" > "$dados/peso"
socat pty,link=/tmp/pdv-balanca,raw,echo=0 pty,link=/tmp/pdv-balanca-sim,raw,echo=0 & pids+=($!)
for i in $(seq 50); do [ -e /tmp/pdv-balanca-sim ] && break; sleep 0.1; done
python3 stubs/Balanca/balanca.py /tmp/pdv-balanca-sim "$dados/peso" & pids+=($!)
bash stubs/Impressoras/impressoras.sh 003_pdvtouchrestaurante/src/config_sellerio_evvivo.xml

# A first start creates the database through the program's own table scripts.
if [ $novo = 1 ]; then
  mcs -nologo -out:"$dados/CriaBanco.exe" -r:"$exe/ClassLibrarySelleRioEvviVo.dll" -r:System.Data.dll stubs/CriaBanco.cs
  cp "$dados/CriaBanco.exe" "$exe/"
  (cd "$exe" && mono CriaBanco.exe)
fi

if [ -z "${DISPLAY:-}" ]; then
  # The touch screen the forms were laid out for (the main form's client is 1032x690, maximized),
  # and a window manager that stacks each dialog above the window that opened it, with no
  # decorations. Mono gives a form of fixed border its size as both the least and the most
  # (WM_NORMAL_HINTS) and asks for Maximized only after Load, which a window manager may refuse
  # to a form with no maximize box: as Windows does, the main window is maximized once it shows
  # (Mono's fixed size and its Motif hints, with no maximize box, taken off), and kept so: Mono may
  # size it again after that (seen with the first message closed at once). Not maximized, a window
  # with no decorations that fills the screen is a full-screen one to openbox, a layer above the
  # program's other windows while it or one of its dialogs has the focus: a window with no owner
  # came under that dialog. montaPaineisPrincipais sizes the panels to the screen, so nothing
  # grows twice.
  # Liberation Sans stands in for Microsoft Sans Serif and Microsoft Tai Le, with Windows'
  # metrics (6x13), so that the forms keep their designed sizes.
  Xvfb :77 -screen 0 1024x768x24 > "$dados/xvfb.log" 2>&1 & pids+=($!)
  export DISPLAY=:77
  sleep 1
  cat > "$dados/openbox.xml" <<'FIM'
<?xml version="1.0"?><openbox_config xmlns="http://openbox.org/3.4/rc"><theme><keepBorder>no</keepBorder></theme>
<applications><application class="*"><decor>no</decor></application></applications></openbox_config>
FIM
  openbox --config-file "$dados/openbox.xml" > "$dados/wm.log" 2>&1 & pids+=($!)
  (w=$(xdotool search --sync --onlyvisible --name '^PDV TOUCH PARA RESTAURANTES EVVIVO$' | head -1)
   while s=$(xprop -id "$w" _NET_WM_STATE 2>/dev/null); do
     [[ $s = *MAXIMIZED_HORZ* ]] ||
       { xprop -id "$w" -remove WM_NORMAL_HINTS -remove _MOTIF_WM_HINTS; wmctrl -i -r "$w" -b add,maximized_vert,maximized_horz; }
     sleep 0.5
   done) & pids+=($!)
  cat > "$dados/fonts.conf" <<'FIM'
<?xml version="1.0"?><!DOCTYPE fontconfig SYSTEM "fonts.dtd">
<fontconfig><include ignore_missing="yes">/etc/fonts/fonts.conf</include>
<alias binding="strong"><family>Microsoft Sans Serif</family><prefer><family>Liberation Sans</family></prefer></alias>
<alias binding="strong"><family>Microsoft Tai Le</family><prefer><family>Liberation Sans</family></prefer></alias></fontconfig>
FIM
  export FONTCONFIG_FILE=$dados/fonts.conf
fi
unshare --uts bash -c "hostname PDV01 && cd '$exe' && mono pdv_touch_restaurante.exe"
