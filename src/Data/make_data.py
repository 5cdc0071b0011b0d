#!/usr/bin/env python3
"""Writes the section and steel databases and the image archive read by the program:
AM_HRProfiles.bdb, AM_HRSteels.bdb, Sections.dbb (text) and ACB2008.bim.
Run it in this folder: python3 make_data.py. The readers are in Mod_GestionBasesBinaires.vb,
Cls_SteelNew.TransfertFromBase and Mod_AccesFichiers.DecompresseBIM. Binary files are
little-endian, positions below 1-based (VB FileGet), texts ASCII, lengths in mm (float32)."""
import math
import struct

YEAR, INDICE, FORMAT = 2025, 1, 2          # FORMAT = VersionACB.NewDtBFormat

# Euronorm hot-rolled I and H sections (EN 10365): h, b, tw, tf, r in mm, mass in kg/m.
IPE = [(80, 46, 3.8, 5.2, 5, 6.0), (100, 55, 4.1, 5.7, 7, 8.1), (120, 64, 4.4, 6.3, 7, 10.4),
       (140, 73, 4.7, 6.9, 7, 12.9), (160, 82, 5.0, 7.4, 9, 15.8), (180, 91, 5.3, 8.0, 9, 18.8),
       (200, 100, 5.6, 8.5, 12, 22.4), (220, 110, 5.9, 9.2, 12, 26.2), (240, 120, 6.2, 9.8, 15, 30.7),
       (270, 135, 6.6, 10.2, 15, 36.1), (300, 150, 7.1, 10.7, 15, 42.2), (330, 160, 7.5, 11.5, 18, 49.1),
       (360, 170, 8.0, 12.7, 18, 57.1), (400, 180, 8.6, 13.5, 21, 66.3), (450, 190, 9.4, 14.6, 21, 77.6),
       (500, 200, 10.2, 16.0, 21, 90.7), (550, 210, 11.1, 17.2, 24, 106), (600, 220, 12.0, 19.0, 24, 122)]
HEA = [(96, 100, 5, 8, 12, 16.7), (114, 120, 5, 8, 12, 19.9), (133, 140, 5.5, 8.5, 12, 24.7),
       (152, 160, 6, 9, 15, 30.4), (171, 180, 6, 9.5, 15, 35.5), (190, 200, 6.5, 10, 18, 42.3),
       (210, 220, 7, 11, 18, 50.5), (230, 240, 7.5, 12, 21, 60.3), (250, 260, 7.5, 12.5, 24, 68.2),
       (270, 280, 8, 13, 24, 76.4), (290, 300, 8.5, 14, 27, 88.3), (310, 300, 9, 15.5, 27, 97.6),
       (330, 300, 9.5, 16.5, 27, 105), (350, 300, 10, 17.5, 27, 112), (390, 300, 11, 19, 27, 125),
       (440, 300, 11.5, 21, 27, 140), (490, 300, 12, 23, 27, 155), (540, 300, 12.5, 24, 27, 166),
       (590, 300, 13, 25, 27, 178), (640, 300, 13.5, 26, 27, 190), (690, 300, 14.5, 27, 27, 204),
       (790, 300, 15, 28, 30, 224), (890, 300, 16, 30, 30, 252), (990, 300, 16.5, 31, 30, 272)]
HEB = [(100, 100, 6, 10, 12, 20.4), (120, 120, 6.5, 11, 12, 26.7), (140, 140, 7, 12, 12, 33.7),
       (160, 160, 8, 13, 15, 42.6), (180, 180, 8.5, 14, 15, 51.2), (200, 200, 9, 15, 18, 61.3),
       (220, 220, 9.5, 16, 18, 71.5), (240, 240, 10, 17, 21, 83.2), (260, 260, 10, 17.5, 24, 93.0),
       (280, 280, 10.5, 18, 24, 103), (300, 300, 11, 19, 27, 117), (320, 300, 11.5, 20.5, 27, 127),
       (340, 300, 12, 21.5, 27, 134), (360, 300, 12.5, 22.5, 27, 142), (400, 300, 13.5, 24, 27, 155),
       (450, 300, 14, 26, 27, 171), (500, 300, 14.5, 28, 27, 187), (550, 300, 15, 29, 27, 199),
       (600, 300, 15.5, 30, 27, 212), (650, 300, 16, 31, 27, 225), (700, 300, 17, 32, 27, 241),
       (800, 300, 17.5, 33, 30, 262), (900, 300, 18.5, 35, 30, 291), (1000, 300, 19, 36, 30, 314)]
HE_SIZE = [100, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300, 320, 340, 360, 400, 450, 500,
           550, 600, 650, 700, 800, 900, 1000]
SERIES = [("IPE", [("IPE %d" % p[0], p) for p in IPE]),
          ("HEA", [("HE %d A" % s, p) for s, p in zip(HE_SIZE, HEA)]),
          ("HEB", [("HE %d B" % s, p) for s, p in zip(HE_SIZE, HEB)])]

# Standards shared by both files, same order: id and product standard.
STANDARDS = [(1, "EN 10025")]
SOFTS = ["ACB+"]                           # OptionsDataBase.FiltreSoft
LANGUES = ["EN"]
DELIVERY = [["Standard mill lengths 12 m and 15 m"],  # one list of texts (one per language) a condition
            ["Length cut to order, tolerance +/- 50 mm"]]
DELIVERED = {"IPE 200": (1, 1), "IPE 300": (1, 1), "IPE 400": (1, 0),   # flags per condition;
             "HE 200 A": (0, 1), "HE 300 B": (1, 1)}                   # other profiles none

# Steels: grade, quality, reduction curve, iBase, standard id, EpMax mm, ranges (from t mm, fy, fu).
# EC3 = EN 1993-1-1 table 3.1 (t <= 40, 40 < t <= 80); EN10025 = the product standard:
# EN 10025-2 for S235 to S355, EN 10025-4 for S460M/ML.
STEELS = [
    ("S235", "JR/J0", "EC3", 1, 1, 80, [(3, 235, 360), (40, 215, 360)]),
    ("S235", "JR/J0", "EN10025", 1, 1, 150,
     [(3, 235, 360), (16, 225, 360), (40, 215, 360), (63, 215, 360), (80, 215, 360), (100, 195, 350)]),
    ("S275", "JR/J0", "EC3", 1, 1, 80, [(3, 275, 430), (40, 255, 410)]),
    ("S275", "JR/J0", "EN10025", 1, 1, 150,
     [(3, 275, 410), (16, 265, 410), (40, 255, 410), (63, 245, 410), (80, 235, 410), (100, 225, 400)]),
    ("S355", "JR/J0", "EC3", 1, 1, 80, [(3, 355, 490), (40, 335, 470)]),
    ("S355", "JR/J0", "EN10025", 1, 1, 150,
     [(3, 355, 470), (16, 345, 470), (40, 335, 470), (63, 325, 470), (80, 315, 470), (100, 295, 450)]),
    ("S460", "M/ML", "EC3", 1, 1, 80, [(3, 460, 540), (40, 430, 530)]),
    ("S460", "M/ML", "EN10025", 1, 1, 120,
     [(3, 460, 540), (16, 440, 540), (40, 430, 530), (63, 410, 510), (80, 400, 500), (100, 385, 490)]),
]
SZ1 = SZ2 = SZ3 = 10                       # widths of grade, quality and curve names
NPLAGES = 8                                # ranges room in each fixed-size record


def i16(x): return struct.pack("<h", x)
def i32(x): return struct.pack("<i", x)
def f32(x): return struct.pack("<f", x)
def txt(s): return i16(len(s)) + s.encode("ascii")
def head(): return i32(YEAR) + i16(INDICE) + i16(FORMAT)        # positions 1, 5, 7


def check_masses():
    """Area from the dimensions against the listed mass (7850 kg/m3), to catch typing slips."""
    for _, rows in SERIES:
        for label, (h, b, tw, tf, r, m) in rows:
            a = 2 * b * tf + (h - 2 * tf) * tw + (4 - math.pi) * r * r
            assert abs(a * 7.85e-3 / m - 1) < 0.01, (label, a * 7.85e-3, m)


def profiles():
    """Header, then from position 9: standards, softs, languages, delivery texts, series."""
    out = head() + i16(len(STANDARDS)) + b"".join(i16(s) for s, _ in STANDARDS)
    out += i16(len(SOFTS)) + b"".join(txt(s) for s in SOFTS)
    out += i16(len(LANGUES)) + b"".join(txt(s) for s in LANGUES)
    out += i16(len(DELIVERY)) + b"".join(txt(s) for d in DELIVERY for s in d)
    out += i16(len(SERIES))
    for name, rows in SERIES:
        out += txt(name) + i16(len(rows))
        for label, (h, b, tw, tf, r, _) in rows:
            out += txt(label) + b"".join(f32(v) for v in (h, b, tf, tw, r))
            out += i16(1) * len(STANDARDS) + b"".join(i16(f) for f in DELIVERED.get(label, (0,) * len(DELIVERY))) + i16(1) * len(SOFTS)
    return out


def steels():
    """10 AdrSteels, 14 AdrBase, 30/32/34 name widths; at AdrSteels Int16 n, Int32 record size,
    records (names, Int16 iBase, Int16 standard, f32 EpMax, Int16 n, n x f32 t fy fu);
    at AdrBase Int16 m, m x Int16 ids, m x text."""
    size = SZ1 + SZ2 + SZ3 + 10 + 12 * NPLAGES
    recs = b""
    for g, q, c, base, std, epmax, pl in STEELS:
        rec = g.ljust(SZ1).encode() + q.ljust(SZ2).encode() + c.ljust(SZ3).encode()
        rec += i16(base) + i16(std) + f32(epmax) + i16(len(pl))
        rec += b"".join(f32(t) + f32(fy) + f32(fu) for t, fy, fu in pl)
        recs += rec.ljust(size, b"\0")
    adr_steels = 36
    table = i16(len(STEELS)) + i32(size) + recs
    adr_base = adr_steels + len(table)
    fixed = head() + b"\0" + i32(adr_steels) + i32(adr_base) + b"\0" * 12 + i16(SZ1) + i16(SZ2) + i16(SZ3)
    assert len(fixed) == adr_steels - 1
    return fixed + table + i16(len(STANDARDS)) + b"".join(i16(s) for s, _ in STANDARDS) + \
        b"".join(txt(n) for _, n in STANDARDS)


def sections():
    """Old catalogue: header, then "Serie, Label, h b tf tw r IndHI indCMD" (mm)."""
    lines = ["Serie, Label, h b tf tw r (mm) HiStar Cmd"]
    for name, rows in SERIES:
        lines += ["%s, %s, %g %g %g %g %g 0 0" % (name, label, h, b, tf, tw, r)
                  for label, (h, b, tw, tf, r, _) in rows]
    return "\n".join(lines) + "\n"


def jpeg(nx, ny):
    """White greyscale baseline JPEG of nx x ny blocks of 8 pixels: quantiser 8 gives a DC of 127
    (category 7) in the first block and a difference 0 after; one-symbol AC table for EOB."""
    bits = "0" + "1111111" + "0" + "100" * (nx * ny - 1)
    bits += "1" * (-len(bits) % 8)
    scan = bytes(int(bits[i:i + 8], 2) for i in range(0, len(bits), 8)).replace(b"\xff", b"\xff\x00")
    seg = lambda m, d: b"\xff" + bytes([m]) + struct.pack(">H", len(d) + 2) + d
    return (b"\xff\xd8" + seg(0xE0, b"JFIF\0\x01\x01\0\0\x01\0\x01\0\0")
            + seg(0xDB, b"\0" + bytes([8] * 64))
            + seg(0xC0, b"\x08" + struct.pack(">HH", 8 * ny, 8 * nx) + b"\x01\x01\x11\0")
            + seg(0xC4, b"\x00" + bytes([1, 1] + [0] * 14) + b"\x07\x00")
            + seg(0xC4, b"\x10" + bytes([1] + [0] * 15) + b"\x00")
            + seg(0xDA, b"\x01\x01\x00\x00\x3f\x00") + scan + b"\xff\xd9")


def bmp(w, h):
    """White 24-bit BMP."""
    row = b"\xff" * (3 * w) + b"\0" * (-3 * w % 4)
    data = row * h
    return (b"BM" + struct.pack("<IHHI", 54 + len(data), 0, 0, 54)
            + struct.pack("<IiiHHIIiiII", 40, w, h, 1, 24, 0, len(data), 2835, 2835, 0, 0) + data)


def cursor(shape):
    """32 x 32 monochrome cursor, hot spot in the middle; shape = set of black (x, y) pixels, the
    rest transparent (AND mask 1)."""
    def mask(test):
        rows = b""
        for y in range(31, -1, -1):               # bottom-up rows, 4 bytes each
            v = sum(1 << (31 - x) for x in range(32) if test(x, y))
            rows += struct.pack(">I", v)
        return rows
    data = (struct.pack("<IiiHHIIiiII", 40, 32, 64, 1, 1, 0, 256, 0, 0, 2, 0)
            + b"\0\0\0\0" + b"\xff\xff\xff\0" + mask(lambda x, y: False)
            + mask(lambda x, y: (x, y) not in shape))
    return struct.pack("<HHH", 0, 2, 1) + struct.pack("<BBBBHHII", 32, 32, 2, 0, 16, 16, len(data), 22) + data


def arrows(vertical=False):
    """Double arrow through the middle, 21 pixels long."""
    pts = set()
    for i in range(6, 27):
        pts |= {(i, 15), (i, 16)}
    for k in range(1, 5):
        pts |= {(6 + k, 15 - k), (6 + k, 16 + k), (26 - k, 15 - k), (26 - k, 16 + k)}
    return {(y, x) for x, y in pts} if vertical else pts


def forbidden():
    """Circle with a bar: no move here."""
    pts = {(x, y) for x in range(32) for y in range(32) if 8 <= math.hypot(x - 15.5, y - 15.5) <= 10}
    return pts | {(x, y) for x in range(32) for y in range(32) if abs(x - y) <= 1 and 6 <= x <= 25}


def bim():
    """1 Int16 version, 3 Int16 count, entries from 20, 40 bytes each: name (30, space padded),
    Int32 length, Int32 1-based offset; data after. The report figures share one blank JPEG."""
    blobs = [("ACB Plus.bmp", bmp(24, 8)),
             ("FrmChargement_MoveH.ico", cursor(arrows())),
             ("FrmChargement_MoveV.ico", cursor(arrows(True))),
             ("FrmMaintien_MoveH.ico", cursor(arrows())),
             ("MovePositionInterdite.ico", cursor(forbidden())),
             ("blank.jpg", jpeg(4, 2))]
    figures = ["ModeleBiellesTirants", "Section_Dalle_Pleine", "Section_Dalle_Predalle", "Section_Dalle_BacL",
               "Section_Dalle_BacPC", "Section_Dalle_BacPNC", "DecoupeHV01", "DecoupeHV02", "DecoupeHV03",
               "Decoupe2", "Frm_Implantation_0", "Frm_Implantation_1", "Frm_Implantation_2"]
    names = [n for n, _ in blobs[:-1]] + [f + ".jpg" for f in figures]
    pos, data, where = 20 + 40 * len(names), b"", {}
    for n, b in blobs:
        where[n] = (len(b), pos + len(data))
        data += b
    out = i16(1) + i16(len(names)) + b"\0" * 15
    for n in names:
        length, offset = where.get(n, where["blank.jpg"])
        out += n.ljust(30).encode("ascii") + i32(length) + i32(offset) + b"\0" * 2
    return out + data


if __name__ == "__main__":
    check_masses()
    for name, content in [("AM_HRProfiles.bdb", profiles()), ("AM_HRSteels.bdb", steels()),
                          ("Sections.dbb", sections().encode("ascii")), ("ACB2008.bim", bim())]:
        with open(name, "wb") as f:
            f.write(content)
