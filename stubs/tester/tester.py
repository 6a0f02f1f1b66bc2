#!/usr/bin/env python3
"""Stand-in for the spring-testing machine, which these machines lack.

It opens a pty, links its device at the path given (the program opens "COM" & port relative to
its data folder, so <data folder>/COM2 for the default port) and speaks the machine's side of the
protocol: "E" is answered with an identification line "#SPR...", "Z" starts a 'P' and a 'C'
frame (tag, low byte, high byte) about 100 times a second, "S" stops them. Each command received
is printed. The crosshead strokes the spring from 0 to --stroke mm and back; the load cell reads
--zero counts less --rate kg/mm times the compression divided by --scale. A number typed on
standard input hangs that many kg from the cell (raising the counts), for the load-cell wizard.
"""
import argparse
import os
import pty
import select
import sys
import time
import tty

SPEED = 40.0  # crosshead speed, mm/s
PERIOD = 0.01  # seconds between frame pairs


def frame(tag, counts):
    return bytes([ord(tag), counts & 0xFF, (counts >> 8) & 0xFF])


def main():
    ap = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    ap.add_argument("link", help="path to link the serial device at, e.g. <data folder>/COM2")
    ap.add_argument("--stroke", type=float, default=80.0, help="stroke in mm (0 keeps the crosshead still)")
    ap.add_argument("--rate", type=float, default=2.0, help="spring rate in kg/mm")
    ap.add_argument("--pot-len", type=float, default=150.0, help="potentiometer length in mm")
    ap.add_argument("--zero", type=int, default=32000, help="load cell counts with no load")
    ap.add_argument("--scale", type=float, default=0.1, help="load cell kg per count")
    a = ap.parse_args()

    master, slave = pty.openpty()
    tty.setraw(slave)
    os.set_blocking(master, False)
    if os.path.lexists(a.link):
        os.remove(a.link)
    os.symlink(os.ttyname(slave), a.link)
    print("machine at", a.link, "->", os.ttyname(slave), flush=True)

    weight = 0.0
    sending = False
    inputs = [master, sys.stdin]
    start = time.monotonic()
    next_frame = start
    while True:
        ready, _, _ = select.select(inputs, [], [], max(0.0, next_frame - time.monotonic()))
        if sys.stdin in ready:
            line = sys.stdin.readline()
            if not line:
                inputs.remove(sys.stdin)
            elif line.strip():
                try:
                    weight = float(line)
                    print("reference weight", weight, "kg", flush=True)
                except ValueError:
                    print("not a number:", line.strip(), flush=True)
        if master in ready:
            for c in os.read(master, 256).decode("latin-1"):
                print("command", repr(c), flush=True)
                if c == "E":
                    os.write(master, b"#SPR stand-in\r")
                elif c == "Z":
                    sending = True
                elif c == "S":
                    sending = False
        now = time.monotonic()
        if now < next_frame:
            continue
        next_frame += PERIOD
        if not sending:
            continue
        pos = 0.0
        if a.stroke > 0:
            t = ((now - start) * SPEED) % (2 * a.stroke)
            pos = t if t <= a.stroke else 2 * a.stroke - t
        p = min(1022, max(0, round(pos / a.pot_len * 1023)))
        c = min(65535, max(0, round(a.zero - (a.rate * pos - weight) / a.scale)))
        try:
            os.write(master, frame("P", p) + frame("C", c))
        except BlockingIOError:
            pass


if __name__ == "__main__":
    main()
