#!/usr/bin/env python3
"""Stand-in for the fire-alarm panel on the monitor's serial line.

Opens a pseudo-terminal pair with socat and prints the name of the end the monitor opens
(type it in Settings). Then writes a panel message, 7-bit text, for each code given on the
command line and for each line read on its input:
  D045, M140, ...  ->  "ALARM ..." ending with the code
  normal           ->  a message with "SYSTEM NORMAL" at column 42
  quit (or end of input) ends the panel.
Messages are at least 1.5 s apart: the monitor reads one message per second.
Usage: python3 stubs/panel.py [CODE ...]
"""
import itertools
import os
import re
import subprocess
import sys
import time


def message(word):
    stamp = time.strftime("%H:%M %d/%m/%y")
    if word.lower() == "normal":
        return ("%s  PANEL 1" % stamp).ljust(41) + "SYSTEM NORMAL"
    return "ALARM  %s  FIRE  DETECTOR  %s" % (stamp, word.upper())


def main():
    socat = subprocess.Popen(["socat", "-d", "-d", "pty,raw,echo=0", "pty,raw,echo=0"],
                             stderr=subprocess.PIPE, text=True)
    ptys = []
    while len(ptys) < 2:
        line = socat.stderr.readline()
        if not line:
            sys.exit("socat failed")
        ptys += re.findall(r"PTY is (\S+)", line)
    out = os.open(ptys[0], os.O_WRONLY | os.O_NOCTTY)
    print("Panel port: %s" % ptys[1], flush=True)
    last = 0.0
    try:
        for word in itertools.chain(sys.argv[1:], iter(sys.stdin.readline, "")):
            word = word.strip()
            if not word:
                continue
            if word == "quit":
                break
            time.sleep(max(0.0, last + 1.5 - time.monotonic()))
            text = message(word)
            os.write(out, text.encode("ascii"))
            last = time.monotonic()
            print("sent: %s" % text, flush=True)
    except KeyboardInterrupt:
        pass
    finally:
        time.sleep(max(0.0, last + 1.5 - time.monotonic()))
        socat.terminate()


if __name__ == "__main__":
    main()
