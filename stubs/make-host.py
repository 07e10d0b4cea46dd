#!/usr/bin/python3
"""Stand-in for the Windows host that My WDP Tools patches and starts: "make-host.py ROOT"
lays out a fresh tree under ROOT for windir (ROOT/Windows), ProgramFiles (ROOT/ProgramFiles)
and CommonProgramFiles (ROOT/CommonFiles): the shell DLL, the start-button product's three
executables, the colour-set XML and palette, and standin.sh copied under each program name.
Every PE is written here with struct; standard library only."""
import os, shutil, struct, sys, zlib

P = struct.pack


def align(n, a):
    return (n + a - 1) // a * a


# ---------- images: rows of RGBA pixels, top row first
def disc(w, h, rgb):
    """A disc of colour rgb on a transparent background."""
    cx, cy, r2 = (w - 1) / 2, (h - 1) / 2, (min(w, h) * 0.42) ** 2
    on, off = bytes(rgb) + b'\xff', bytes(4)
    return [b''.join(on if (x - cx) ** 2 + (y - cy) ** 2 <= r2 else off for x in range(w))
            for y in range(h)]


def dib(rows):
    """32-bit BI_RGB DIB (a .bmp without its file header): bottom-up, BGRA."""
    px = bytearray(b''.join(reversed(rows)))
    px[0::4], px[2::4] = px[2::4], px[0::4]
    return P('<IiiHHIIiiII', 40, len(rows[0]) // 4, len(rows), 1, 32, 0, len(px), 0, 0, 0, 0) + px


def png(rows):
    def chunk(t, d):
        return P('>I', len(d)) + t + d + P('>I', zlib.crc32(t + d))
    ihdr = P('>IIBBBBB', len(rows[0]) // 4, len(rows), 8, 6, 0, 0, 0)
    idat = zlib.compress(b''.join(b'\0' + r for r in rows))
    return b'\x89PNG\r\n\x1a\n' + chunk(b'IHDR', ihdr) + chunk(b'IDAT', idat) + chunk(b'IEND', b'')


# ---------- PE files
def rsrc(tree, rva):
    """.rsrc section for {type: {name: data}}, language 1033; ids are ints, names strs."""
    tree = {t: {n: {1033: d} for n, d in names.items()} for t, names in tree.items()}
    order = lambda k: (isinstance(k, int), k if isinstance(k, int) else k.upper())
    dirs, leaves = [], []

    def walk(node):  # each directory: [(key, is_dir, index)]
        i = len(dirs)
        dirs.append([])
        for k in sorted(node, key=order):
            if isinstance(node[k], dict):
                dirs[i].append((k, True, walk(node[k])))
            else:
                leaves.append(node[k])
                dirs[i].append((k, False, len(leaves) - 1))
        return i
    walk(tree)
    doff, o = [], 0
    for d in dirs:
        doff.append(o)
        o += 16 + 8 * len(d)
    loff, o, soff = o, o + 16 * len(leaves), {}
    for d in dirs:
        for k, _, _ in d:
            if isinstance(k, str) and k not in soff:
                soff[k], o = o, o + 2 + 2 * len(k)
    dat = []
    for d in leaves:
        o = align(o, 8)
        dat.append(o)
        o += len(d)
    out = bytearray(o)
    for d, off in zip(dirs, doff):
        named = sum(isinstance(k, str) for k, _, _ in d)
        out[off:off + 16] = P('<IIHHHH', 0, 0, 0, 0, named, len(d) - named)
        for j, (k, is_dir, i) in enumerate(d):
            name = 0x80000000 | soff[k] if isinstance(k, str) else k
            out[off + 16 + 8 * j:off + 24 + 8 * j] = P(
                '<II', name, 0x80000000 | doff[i] if is_dir else loff + 16 * i)
    for k, o in soff.items():
        out[o:o + 2 + 2 * len(k)] = P('<H', len(k)) + k.encode('utf-16-le')
    for i, d in enumerate(leaves):
        out[loff + 16 * i:loff + 16 * i + 16] = P('<IIII', rva + dat[i], len(d), 0, 0)
        out[dat[i]:dat[i] + len(d)] = d
    return bytes(out)


def cli(name, rva):
    """.text of a tiny .NET program that Mono runs: it appends "<name> <args>" to
    ${WDP_STUB_LOG} (else /tmp/wdp-stubs.log), as standin.sh does."""
    heaps = {k: bytearray(b'\0') for k in ('#Strings', '#US', '#Blob')}

    def add(heap, b):
        heaps[heap] += b
        return len(heaps[heap]) - len(b)
    S = lambda s: add('#Strings', s.encode() + b'\0')
    B = lambda b: add('#Blob', bytes([len(b)]) + bytes(b))
    ldstr = lambda s: b'\x72' + P('<I', 0x70000000 | add(
        '#US', bytes([2 * len(s) + 1]) + s.encode('utf-16-le') + b'\0'))
    call = lambda memberref: b'\x28' + P('<I', 0x0A000000 | memberref)
    STR, SYS = 0x0E, S('System')
    il = (ldstr('WDP_STUB_LOG') + call(1) + b'\x25\x2d\x06\x26'  # dup; brtrue.s +6; pop
          + ldstr('/tmp/wdp-stubs.log') + ldstr(name + ' ') + ldstr(' ') + b'\x02' + call(3)
          + ldstr('\n') + call(4) + call(2) + b'\x2a')
    body = bytes([len(il) << 2 | 2]) + il  # tiny method header
    md_rva = rva + align(72 + len(body), 4)
    rows = {  # table number: rows; all heap and table indexes are 2 bytes
        0x00: [P('<HHHHH', 0, S(name), 1, 0, 0)],  # Module
        0x01: [P('<HHH', 1 << 2 | 2, S(t), ns) for t, ns in  # TypeRef, scope AssemblyRef 1
               (('Environment', SYS), ('File', S('System.IO')), ('String', SYS))],
        0x02: [P('<IHHHHH', 0, S('<Module>'), 0, 0, 1, 1)],  # TypeDef
        0x06: [P('<IHHHHH', rva + 72, 0, 0x16, S('Main'), B([0, 1, 1, 0x1D, STR]), 1)],
        0x0A: [P('<HHH', t << 3 | 1, S(n), B(sig)) for t, n, sig in (  # MemberRef
            (1, 'GetEnvironmentVariable', [0, 1, STR, STR]),
            (2, 'AppendAllText', [0, 2, 1, STR, STR]),
            (3, 'Join', [0, 2, STR, STR, 0x1D, STR]),
            (3, 'Concat', [0, 3, STR, STR, STR, STR]))],
        0x20: [P('<IHHHHIHHH', 0x8004, 0, 0, 0, 0, 0, 0, S(name.rsplit('.', 1)[0]), 0)],
        0x23: [P('<HHHHIHHHH', 4, 0, 0, 0, 0, B(bytes.fromhex('b77a5c561934e089')),
                 S('mscorlib'), 0, 0)],
    }
    tables = (P('<IBBBBQQ', 0, 2, 0, 0, 1, sum(1 << t for t in rows), 0x16003301FA00)
              + b''.join(P('<I', len(rows[t])) for t in sorted(rows))
              + b''.join(b''.join(rows[t]) for t in sorted(rows)))
    streams = [('#~', tables), ('#GUID', b'WDP stand-in MVD')] + list(heaps.items())
    ver = b'v4.0.30319\0\0'
    head = P('<IHHII', 0x424A5342, 1, 1, 0, len(ver)) + ver + P('<HH', 0, len(streams))
    pos, data = len(head) + sum(8 + align(len(n) + 1, 4) for n, _ in streams), b''
    for n, d in streams:
        d = bytes(d).ljust(align(len(d), 4), b'\0')
        head += P('<II', pos + len(data), len(d)) + n.encode().ljust(align(len(n) + 1, 4), b'\0')
        data += d
    md = head + data
    hdr = P('<IHHIIII', 72, 2, 5, md_rva, len(md), 1, 0x06000001) + bytes(48)  # CLI header
    return (hdr + body).ljust(md_rva - rva, b'\0') + md


def pe(tree, dll=False, program=None):
    """Minimal PE32: .text holding the .NET program `program` (if given), then .rsrc last."""
    secs, va = [], 0x1000
    if program:
        secs.append((b'.text', cli(program, va), 0x60000020))
        va += align(len(secs[0][1]), 0x1000)
    secs.append((b'.rsrc', rsrc(tree, va), 0x40000040))
    hsize = align(64 + 4 + 20 + 224 + 40 * len(secs), 0x200)
    heads, raw, va, dirs = b'', b'', 0x1000, [(0, 0)] * 16
    for name, data, flags in secs:
        size = align(len(data), 0x200)
        heads += P('<8sIIIIIIHHI', name, len(data), va, size, hsize + len(raw), 0, 0, 0, 0, flags)
        dirs[14 if name == b'.text' else 2] = (va, 72 if name == b'.text' else len(data))
        raw += data.ljust(size, b'\0')
        va += align(len(data), 0x1000)
    code = align(len(secs[0][1]), 0x200) if program else 0
    opt = P('<HBB9I6H4IHH6I', 0x10B, 8, 0, code, len(raw) - code, 0, 0, 0x1000, dirs[2][0],
            0x10000000 if dll else 0x400000, 0x1000, 0x200, 4, 0, 0, 0, 4, 0,
            0, va, hsize, 0, 3 if program else 2, 0, 0x100000, 0x1000, 0x100000, 0x1000, 0, 16)
    opt += b''.join(P('<II', *d) for d in dirs)
    coff = P('<HHIIIHH', 0x14C, len(secs), 0, 0, 0, len(opt), 0x2102 if dll else 0x0102)
    head = b'MZ' + bytes(58) + P('<I', 64) + b'PE\0\0' + coff + opt + heads
    return head.ljust(hsize, b'\0') + raw


# ---------- content
def string_blocks(strings):
    """RT_STRING blocks: string id N is entry N % 16 of block N // 16 + 1."""
    blocks = {}
    for n, s in strings.items():
        blocks.setdefault(n // 16 + 1, [''] * 16)[n % 16] = s
    return {b: b''.join(P('<H', len(s)) + s.encode('utf-16-le') for s in ss)
            for b, ss in blocks.items()}


SHELL_STRINGS = dict.fromkeys([33088, 33107, 33108, 33109, 33110, 62000, 62001], 'Yes')
SHELL_STRINGS.update({33089: 'Keep this text', 62002: 'Other text'})
FRAMES = [((0, 120, 215), (16, 160, 60), (220, 50, 40)),
          ((255, 185, 0), (140, 60, 200), (0, 180, 180)),
          ((90, 90, 90), (230, 110, 20), (200, 0, 120))]
BUTTON_SIZES = [54, 66, 81, 106]  # 6801+k has width BUTTON_SIZES[k % 4], height 3 x width
PNG_SIZES = {7214: (28, 28), 7219: (38, 38), 7224: (44, 44), 7229: (61, 62),
             7235: (79, 79), 7240: (49, 49)}  # and the same +40
THEMES = {68: ('Common Teal', (0, 128, 128, 255)), 72: ('Sunset Orange', (240, 100, 20, 230)),
          76: ('Royal Purple', (110, 40, 170, 200)), 80: ('Forest Green', (30, 120, 50, 170))}
BUILT_IN = [(229, 20, 0), (162, 0, 37), (216, 0, 115), (170, 0, 255), (106, 0, 255),
            (0, 80, 239), (27, 161, 226), (0, 171, 169), (0, 138, 0), (96, 169, 23),
            (240, 163, 10), (130, 90, 44)]  # at palette offsets 16, 20, ..., 60


def main(root):
    here = os.path.dirname(os.path.abspath(__file__))
    win, cf = os.path.join(root, 'Windows'), os.path.join(root, 'CommonFiles')
    jup = os.path.join(root, 'ProgramFiles', 'WindowsDesignPublishing', 'CodenameJupiter')
    wd = os.path.join(root, 'ProgramFiles', 'WindowsDestiny')

    def put(path, data, mode=0o644):
        os.makedirs(os.path.dirname(path), exist_ok=True)
        with open(path, 'wb') as f:
            f.write(data)
        os.chmod(path, mode)

    shutil.rmtree(root, ignore_errors=True)
    with open(os.path.join(here, 'standin.sh'), 'rb') as f:
        standin = f.read()
    for d, names in ((win, ['explorer.exe', 'PhotoMetroFix.Exe', 'PhotoMetroColorSet.Exe',
                            'Tasklist_WDP.txt']),
                     (jup, ['UnInstall.bat', 'RestoreDefault.bat',
                            'StartMenuSwitcher_DelContext.bat'])):
        for n in names:
            put(os.path.join(d, n), standin, 0o755)

    shell = pe({6: string_blocks(SHELL_STRINGS)}, dll=True)
    for rel in ('File_3rdParty/shell32.dll_', 'My_WDPL_Temp/en-US%MyTemp_WDPC%',
                'My_WDPL_Temp/fr-FR%MyTemp_WDPC%', 'My_WDPL_Temp/%MyTemp_WDPC%'):
        put(os.path.join(jup, rel), shell)

    bitmaps = {}
    for k in range(12):
        w = BUTTON_SIZES[k % 4]
        bitmaps[6801 + k] = dib(sum((disc(w, w, c) for c in FRAMES[k // 4]), []))
    put(os.path.join(wd, 'WindowsDestiny.exe'), pe({2: bitmaps}))
    put(os.path.join(wd, 'WDSMain.exe'), pe({2: bitmaps}, program='WDSMain.exe'), 0o755)
    pngs = {}
    for n, (w, h) in PNG_SIZES.items():
        pngs[n], pngs[n + 40] = png(disc(w, h, FRAMES[0][0])), png(disc(w, h, FRAMES[0][2]))
    put(os.path.join(wd, 'WDSBeta.exe'), pe({'': pngs}))

    palette = bytearray(128)
    for i, rgb in enumerate(BUILT_IN):
        palette[16 + 4 * i:20 + 4 * i] = bytes(rgb) + b'\xff'
    items = []
    for p in range(1, 81):
        if p <= 4:
            items.append('<StartBackgroundColor>%d</StartBackgroundColor>' % (64 + 4 * p))
        elif p in THEMES:
            title, rgba = THEMES[p]
            palette[p:p + 4] = bytes(rgba)
            items.append('<StartBackgroundColor><ColorSchemeTitle>%s</ColorSchemeTitle>'
                         '<ControlPanel>#%02X%02X%02X</ControlPanel><BackgroundColor>#1F1F1F'
                         '</BackgroundColor></StartBackgroundColor>' % ((title,) + rgba[:3]))
        else:
            items.append('<StartBackgroundColor/>')
    xml = ('<?xml version="1.0" encoding="utf-8"?>\n<ThemeSet>\n  <Theme>\n'
           + ''.join('    %s\n' % i for i in items) + '  </Theme>\n</ThemeSet>\n')
    put(os.path.join(cf, 'WDMetro_ColorSet.xml'), xml.encode())
    put(os.path.join(cf, 'WDMetro_ColorSet_19_07_1983_22_22_22_L092005.png'), bytes(palette))


if __name__ == '__main__':
    if len(sys.argv) != 2:
        sys.exit('usage: make-host.py ROOT')
    main(sys.argv[1])
