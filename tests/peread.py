#!/usr/bin/python3
"""Test helper: lists a PE file's resources with python3-pefile, a reader independent of the
program's own. One line each: "string ID TEXT", "bitmap ID W H RGBA..." (the pixel at the centre of
each of three stacked square frames, top first), "png ID W H RGBA" (the centre pixel of an 8-bit
RGBA PNG), then "checksum ok|bad"."""
import pefile, struct, sys, zlib


def png_centre(d):
    w, h = struct.unpack('>II', d[16:24])
    o, idat = 8, b''
    while o < len(d):
        n, kind = struct.unpack('>I4s', d[o:o + 8])
        idat += d[o + 8:o + 8 + n] if kind == b'IDAT' else b''
        o += 12 + n
    raw, rows, stride = zlib.decompress(idat), [], w * 4
    prev = bytearray(stride)
    for y in range(h // 2 + 1):
        f, line = raw[y * (stride + 1)], bytearray(raw[y * (stride + 1) + 1:(y + 1) * (stride + 1)])
        for i in range(stride):
            a, b, c = line[i - 4] if i >= 4 else 0, prev[i], prev[i - 4] if i >= 4 else 0
            p = a + b - c
            pred = [0, a, b, (a + b) // 2, a if abs(p - a) <= abs(p - b) and abs(p - a) <= abs(p - c) else b if abs(p - b) <= abs(p - c) else c][f]
            line[i] = (line[i] + pred) & 255
        prev = line
    return '%02X%02X%02X%02X' % tuple(prev[(w // 2) * 4:(w // 2) * 4 + 4])


pe = pefile.PE(sys.argv[1])
for t in pe.DIRECTORY_ENTRY_RESOURCE.entries:
    for n in t.directory.entries:
        e = n.directory.entries[0].data.struct
        d = pe.get_data(e.OffsetToData, e.Size)
        if t.id == 6:
            o = 0
            for i in range(16):
                k = int.from_bytes(d[o:o + 2], 'little')
                print('string %d %s' % ((n.id - 1) * 16 + i, d[o + 2:o + 2 + 2 * k].decode('utf-16-le')))
                o += 2 + 2 * k
        elif t.id == 2:
            size, w, h, planes, bits = struct.unpack('<IiiHH', d[:16])
            px = []
            for f in range(3):
                y = h - 1 - (w * f + w // 2)  # bottom-up rows
                i = size + (y * w + w // 2) * 4
                b, g, r, a = d[i:i + 4]
                px.append('%02X%02X%02X%02X' % (r, g, b, a))
            print('bitmap %d %d %d %s' % (n.id, w, h, ' '.join(px)))
        elif d[:8] == b'\x89PNG\r\n\x1a\n':
            print('png %d %d %d %s' % ((n.id,) + struct.unpack('>II', d[16:24]) + (png_centre(d),)))
print('checksum', 'ok' if pe.generate_checksum() == pe.OPTIONAL_HEADER.CheckSum else 'bad')
