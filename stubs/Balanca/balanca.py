#!/usr/bin/env python3
"""Stand-in for the serial scale read by frm_principal.leBalanca: the scale's end of a socat
pseudo-terminal pair (the program opens the other end, BalancaPorta = /tmp/pdv-balanca). On each
ENQ (0x05) it answers the weight in kg as STX + "00,850" + ETX. The weight is the argument, or
the contents of the file the argument names (so it can change while it runs).
    socat pty,link=/tmp/pdv-balanca,raw,echo=0 pty,link=/tmp/pdv-balanca-sim,raw,echo=0 &
    python3 stubs/Balanca/balanca.py /tmp/pdv-balanca-sim PESO|ARQUIVO
"""
import os, sys, time

porta, peso = sys.argv[1], sys.argv[2]

def le_peso():
    texto = open(peso).read() if os.path.isfile(peso) else peso
    return float(texto.strip().replace(",", "."))

fd = os.open(porta, os.O_RDWR | os.O_NOCTTY)
while True:
    try:
        pedido = os.read(fd, 64)
    except OSError:  # the program's end closed: wait for it to open again
        time.sleep(0.1)
        continue
    if b"\x05" in pedido:
        os.write(fd, b"\x02" + ("%06.3f" % le_peso()).replace(".", ",").encode() + b"\x03")
