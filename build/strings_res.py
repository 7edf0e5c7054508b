# Writes build/strings.res: a Win32 resource file (RT_RCDATA, id 101) that the VB assembly embeds, so
# that ReadStringResource / CreateResourceBasedLiteralControl / WriteUTF8ResourceString of the
# generated page classes find their string resource. The original static markup text is not in the
# first commit: the resource is a blank placeholder (spaces) as long as the largest offset+size used.
import glob, os, re, struct
root = os.path.dirname(os.path.dirname(os.path.abspath(__file__)))
size = 1
for f in glob.glob(os.path.join(root, 'DortenorWAuserControls', 'src', '**', '*.vb'), recursive=True):
    text = open(f, encoding='utf-8-sig').read()
    for o, s in re.findall(r'(?:CreateResourceBasedLiteralControl\(|WriteUTF8ResourceString\(\w+, )(\d+), (\d+)', text):
        size = max(size, int(o) + int(s))
def entry(rtype, rid, data):
    header = struct.pack('<HHHH', 0xFFFF, rtype, 0xFFFF, rid) + struct.pack('<IHHII', 0, 0x30, 0, 0, 0)
    out = struct.pack('<II', len(data), 8 + len(header)) + header + data
    return out + b'\0' * (-len(out) % 4)
with open(os.path.join(root, 'build', 'strings.res'), 'wb') as f:
    f.write(entry(0, 0, b''))
    f.write(entry(10, 101, b' ' * size))
