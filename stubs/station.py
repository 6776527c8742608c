#!/usr/bin/env python3
"""Station stand-in: the serial line of a D-STAR radio (and an ICOM ID-1 on CI-V), made of ptys.

station.py DIR [DIR2]
  For each folder: a pty whose slave is linked as DIR/COM1 (the stand-in keeps a slave fd open,
  so the program's open and close of the port never hang up the line) and a FIFO DIR/radio.in:
  each line of hex bytes written to it goes out on that station's port as it is (what the radio
  sends on its own). With two folders, what one station writes reaches the other (the radio
  link). CI-V frames to the radio (FE FE 01 7F ... FD) are not passed on: the stand-in answers
  them as an ID-1 at address 01 would, keeping frequency, mode, tuning step, TX inhibit,
  VFO/MEM, power and MYCALL; anything else answers FA. Runs until it is ended.
"""
import errno
import os
import select
import sys
import tty

PREAMBLE, POSTAMBLE, RADIO, CONTROLLER, OK, NG = 0xFE, 0xFD, 0x01, 0x7F, 0xFB, 0xFA


def bcd(hz):
    digits = "%010d" % hz
    return [int(digits[8 - 2 * i:10 - 2 * i], 16) for i in range(5)]


def from_bcd(data):
    return int("".join("%02X" % b for b in reversed(data)))


class Radio:
    """The ID-1's state and its answers to CI-V requests."""

    def __init__(self):
        self.hz = 1245125000
        self.mode = 0xD0
        self.step = 2
        self.txinhibit = 1
        self.vfo = 0
        self.power = 1
        self.mycall = b"STANDIN  "
        self.ident = [0x01, 0x23, 0x01, 0x02, 0x01, 0x01, 0x20, 0x08, 0x15]

    def answer(self, frame):
        """frame: the bytes between the preambles and the postamble; returns the reply's body."""
        if len(frame) < 3 or frame[0] != RADIO or frame[1] != CONTROLLER:
            return None
        cmd, data = frame[2], frame[3:]
        if cmd == OK:
            return None
        if cmd == 0x03 and not data:
            return [0x03] + bcd(self.hz)
        if cmd == 0x05 and len(data) == 5:
            self.hz = from_bcd(data)
            return [OK]
        if cmd == 0x04 and not data:
            return [0x04, self.mode]
        if cmd == 0x06 and len(data) == 1 and data[0] in (0x05, 0xD0, 0xD1):
            self.mode = data[0]
            return [OK]
        if cmd == 0x10 and not data:
            return [0x10, self.step]
        if cmd == 0x10 and len(data) == 1 and data[0] <= 7:
            self.step = data[0]
            return [OK]
        if cmd == 0x14 and data == [0x0A]:
            return [0x14, 0x0A, 0x02, 0x55]
        if cmd == 0x1A and data[:2] == [0x05, 0x00]:
            if len(data) == 2:
                return [0x1A, 0x05, 0x00, self.txinhibit]
            self.txinhibit = data[2]
            return [OK]
        if cmd == 0x1A and data[:2] == [0x04, 0x03]:
            if len(data) == 2:
                return [0x1A, 0x04, 0x03, self.vfo]
            self.vfo = data[2]
            return [OK]
        if cmd == 0x19 and not data:
            return [0x19] + self.ident
        if cmd == 0x1D and data[:1] == [0x03]:
            if len(data) == 1:
                return [0x1D, 0x03] + list(self.mycall)
            self.mycall = bytes(data[1:10]).ljust(9, b" ")
            return [OK]
        if cmd == 0x18 and len(data) == 1 and data[0] in (0, 1):
            self.power = data[0]
            return [OK]
        return [NG]


class Station:
    def __init__(self, folder):
        self.master, self.slave = os.openpty()
        tty.setraw(self.slave)
        os.set_blocking(self.master, False)
        link = os.path.join(folder, "COM1")
        if os.path.lexists(link):
            os.remove(link)
        os.symlink(os.ttyname(self.slave), link)
        fifo = os.path.join(folder, "radio.in")
        if os.path.exists(fifo):
            os.remove(fifo)
        os.mkfifo(fifo)
        self.fifo = os.open(fifo, os.O_RDONLY | os.O_NONBLOCK)
        self.fifo_keep = os.open(fifo, os.O_WRONLY)  # so the FIFO never reads as ended
        self.fifo_text = b""
        self.outgoing = bytearray()
        self.radio = Radio()
        self.peer = None
        self.frame = None
        self.preambles = 0

    def from_program(self, data):
        """Splits what the program wrote into CI-V frames (answered) and text (passed on)."""
        for b in data:
            if b == PREAMBLE:
                self.preambles += 1
                self.frame = None
            elif self.preambles or self.frame is not None:
                if self.frame is None:
                    if self.preambles < 2:
                        self.preambles = 0
                        continue
                    self.frame = []
                self.preambles = 0
                if b == POSTAMBLE:
                    reply = self.radio.answer(self.frame)
                    self.frame = None
                    if reply:
                        self.outgoing += bytes([PREAMBLE, PREAMBLE, CONTROLLER, RADIO] + reply + [POSTAMBLE])
                else:
                    self.frame.append(b)
            elif self.peer is not None:
                self.peer.outgoing.append(b)

    def from_fifo(self, data):
        self.fifo_text += data
        while b"\n" in self.fifo_text:
            line, self.fifo_text = self.fifo_text.split(b"\n", 1)
            try:
                self.outgoing += bytes(int(h, 16) for h in line.split())
            except ValueError:
                sys.stderr.write("radio.in: not hex bytes: %r\n" % line)


def main(folders):
    stations = [Station(f) for f in folders]
    if len(stations) == 2:
        stations[0].peer, stations[1].peer = stations[1], stations[0]
    for f, s in zip(folders, stations):
        print("%s/COM1 -> %s" % (f, os.ttyname(s.slave)), flush=True)
    while True:
        readers = [s.master for s in stations] + [s.fifo for s in stations]
        writers = [s.master for s in stations if s.outgoing]
        ready, writable, _ = select.select(readers, writers, [], 1.0)
        for s in stations:
            if s.master in ready:
                try:
                    s.from_program(os.read(s.master, 4096))
                except OSError as e:
                    if e.errno not in (errno.EAGAIN, errno.EIO):
                        raise
            if s.fifo in ready:
                s.from_fifo(os.read(s.fifo, 4096))
            if s.master in writable and s.outgoing:
                try:
                    del s.outgoing[:os.write(s.master, bytes(s.outgoing))]
                except OSError as e:
                    if e.errno not in (errno.EAGAIN, errno.EIO):
                        raise


if __name__ == "__main__":
    if not 2 <= len(sys.argv) <= 3:
        sys.exit("usage: station.py DIR [DIR2]")
    main(sys.argv[1:])
