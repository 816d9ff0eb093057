#!/usr/bin/env python3
"""Stands in for the serial devices of 007_GALROBEX and 008_IXSARA2 (BP cuff, scale, pulse
oximeter, glucose meter and the vital box), each on a pseudo-terminal that the link
$SO_COMDIR/COMn (default /tmp/socom/COMn) names, which is where the drivers' "COMn" leads
(stubs/native). It sends the readings given as arguments, as the device would, until stopped.

  devices.py bp PORT SYS/DIA/PULSE/MEAN [--status D]
  devices.py scale PORT WEIGHT --unit lb|kg [--model tht|uc321|baby] [--header ST|US]
  devices.py oximeter PORT SPO2 PULSE [--status FLAGS]
  devices.py glucose PORT VALUE@MM/dd/yy-HH:mm:ss ... [--serial SN] [--units U]
  devices.py vitalbox PORT [--hr V] [--spo2 PCT,PP] [--nibp SYS/DIA/MEAN/PULSE] [--temp C]
                           [--lead ID] [--ecg AMPLITUDE] [--filters NF,MG,BL,CABLE]
Vital box readings take ":STATUS" after the value (default 0, valid data); NIBP is measured
when the driver asks for it. --raw HEX sends those bytes instead of the readings.
"""
import argparse
import os
import pty
import select
import signal
import sys
import time
import tty


def frames(a):
    """The bytes sent every --every seconds, for the passive devices."""
    if a.raw:
        return bytes.fromhex(a.raw)
    if a.device == 'bp':
        sys_, dia, pulse, mean = (int(v) for v in a.reading.split('/'))
        body = '%02X%02X%02X%02X' % (sys_ - dia, dia, pulse, mean) if a.status == '0' else ''
        return ('8' + a.status + body + '\r\n').encode()
    if a.device == 'scale':
        w = float(a.weight)
        if a.model == 'tht':
            text = 'WT%5.1f%s' % (w, a.unit.upper())
        elif a.model == 'uc321':
            text = '%s,+%06.1f%s' % (a.header, w, a.unit)
        elif a.unit == 'kg':
            text = '%-21sWg %d' % ('BABYWEIGH', round(w * 1000))
        else:
            oz = (w - int(w)) * 16
            text = '%-21sWo %d.%d.%d' % ('BABYWEIGH', int(w), int(oz), round((oz - int(oz)) * 10))
        return (text + '\r\n').encode()
    spo2, pulse, flags = int(a.spo2), int(a.pulse), int(a.status)
    return bytes([0x80, 64, 5, spo2, 0x86, 64, 5, flags, 0x82, 64, 5 | (pulse & 0x80) >> 1, pulse & 0x7F])


def reading(text, scale=1):
    """'97.5,72:3' -> [975, 72, 3] for scale 10 on the first number."""
    value, _, status = text.partition(':')
    numbers = [int(round(float(v) * (scale if i == 0 else 1))) for i, v in enumerate(value.replace('/', ',').split(','))]
    return numbers + [int(status or 0)]


def line(kind, numbers):
    return (kind + ' ' + ' '.join(str(n) for n in numbers) + '\n').encode()


class VitalBox:
    """Records the 008 driver reads: a letter and numbers per line (see mt232h.c)."""

    def __init__(self, a):
        self.a, self.t, self.nibp_at = a, 0.0, None

    def periodic(self):
        a, out = self.a, b''
        if a.hr:
            out += line('H', reading(a.hr))
        if a.spo2:
            out += line('S', reading(a.spo2, 10))
        if a.temp:
            out += line('T', reading(a.temp, 10))
        for lead in a.lead:
            out += line('L', reading(lead))
        if a.filters:
            out += line('C', [int(v) for v in a.filters.split(',')])
        return out

    def ecg(self, seconds):
        """Samples at 500 a second: a spike of AMPLITUDE for 20 ms at each beat of --hr (or 60)."""
        beat = 60.0 / (reading(self.a.hr)[0] if self.a.hr else 60)
        samples = []
        for _ in range(min(int(seconds * 500), 100)):
            samples.append(int(self.a.ecg) if self.t % beat < 0.02 else 0)
            self.t += 0.002
        return line('E', samples)

    def command(self, byte):
        """'N' starts a measurement (ready, measuring, then the result) or cancels the running
        one; 'R' resets it."""
        if byte == b'N' and self.a.nibp:
            if self.nibp_at:
                self.nibp_at = None
                return line('N', [0, 0, 0, 0, 16])
            self.nibp_at = time.time() + self.a.nibp_time
            return line('N', [0, 0, 0, 0, 6]) + line('N', [0, 0, 0, 0, 3])
        if byte == b'R':
            self.nibp_at = None
        return b''

    def due(self):
        if self.nibp_at and time.time() >= self.nibp_at:
            self.nibp_at = None
            return line('N', reading(self.a.nibp))
        return b''


def glucose_reply(a, command):
    if command == 'DM@':
        return ('@ "%s"\r\n' % a.serial).encode()
    if command == 'DMP':
        out = 'P %d,"%s","%s"\r\n' % (len(a.values), a.serial, a.units)
        for v in a.values:
            value, _, when = v.partition('@')
            date, _, clock = (when or time.strftime('%m/%d/%y-%H:%M:%S')).partition('-')
            out += 'P "%s","%s","%s"\r\n' % (date, clock, value)
        return out.encode()
    if command == 'DMZ':
        a.values = []
    return b''


def main():
    p = argparse.ArgumentParser(description=__doc__, formatter_class=argparse.RawDescriptionHelpFormatter)
    sub = p.add_subparsers(dest='device', required=True)
    devices = {}
    for name in ('bp', 'scale', 'oximeter', 'glucose', 'vitalbox'):
        devices[name] = d = sub.add_parser(name)
        d.add_argument('port', type=int)
        d.add_argument('--every', type=float, default=1.0)
        d.add_argument('--raw')
    devices['bp'].add_argument('reading')
    devices['bp'].add_argument('--status', default='0')
    devices['scale'].add_argument('weight')
    devices['scale'].add_argument('--unit', default='kg')
    devices['scale'].add_argument('--model', default='uc321', choices=('tht', 'uc321', 'baby'))
    devices['scale'].add_argument('--header', default='ST')
    devices['oximeter'].add_argument('spo2')
    devices['oximeter'].add_argument('pulse')
    devices['oximeter'].add_argument('--status', default='0')
    devices['glucose'].add_argument('values', nargs='*')
    devices['glucose'].add_argument('--serial', default='GL000001')
    devices['glucose'].add_argument('--units', default='MG/DL')
    box = devices['vitalbox']
    for option in ('--hr', '--spo2', '--nibp', '--temp', '--ecg', '--filters'):
        box.add_argument(option)
    box.add_argument('--lead', action='append', default=[])
    box.add_argument('--nibp-time', type=float, default=1.0)
    a = p.parse_args()
    if a.device == 'oximeter':
        a.every = min(a.every, 0.1)

    master, slave = pty.openpty()
    tty.setraw(slave)
    os.set_blocking(master, False)
    folder = os.environ.get('SO_COMDIR') or '/tmp/socom'
    os.makedirs(folder, exist_ok=True)
    link = os.path.join(folder, 'COM%d' % a.port)
    if os.path.lexists(link):
        os.remove(link)
    os.symlink(os.ttyname(slave), link)
    signal.signal(signal.SIGTERM, lambda *_: sys.exit(0))
    print('COM%d -> %s' % (a.port, os.ttyname(slave)), flush=True)

    vitalbox = VitalBox(a) if a.device == 'vitalbox' and not a.raw else None
    heard, next_at, last = '', 0.0, time.time()
    try:
        while True:
            out = b''
            if time.time() >= next_at:
                next_at = time.time() + a.every
                if vitalbox:
                    out += vitalbox.periodic()
                elif a.device != 'glucose' or a.raw:
                    out += frames(a)
            if vitalbox:
                now = time.time()
                if a.ecg and now - last >= 0.05:
                    out += vitalbox.ecg(now - last)
                    last = now
                out += vitalbox.due()
            if select.select([master], [], [], 0.01)[0]:
                data = os.read(master, 256)
                for byte in (data if vitalbox else b''):
                    out += vitalbox.command(bytes([byte]))
                if a.device == 'glucose':
                    heard += data.decode('ascii', 'replace')
                    for command in ('DM@', 'DMP', 'DMZ'):
                        while command in heard:
                            heard = heard.replace(command, '', 1)
                            out += glucose_reply(a, command)
            if out:
                try:
                    os.write(master, out)
                except BlockingIOError:
                    pass
    finally:
        os.remove(link)


if __name__ == '__main__':
    main()
