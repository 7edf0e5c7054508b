# Lays out the precompiled site in run/site: Web.config, PrecompiledApp.config, App_Data, database/,
# bin/ with the built assemblies, and one *.compiled mapping per generated page, master and user
# control class in the build (read from each class's AppRelativeVirtualPath), one per theme (its
# App_Themes folder) and one for /global.asax.
import glob, os, re, shutil, sys
root = os.path.dirname(os.path.dirname(os.path.abspath(__file__)))
site = os.path.join(root, 'run', 'site')
src = os.path.join(root, 'DortenorWA', 'src')
vbsrc = os.path.join(root, 'DortenorWAuserControls', 'src')
vbproj = os.path.join(vbsrc, 'DortenorWAuserControls.vbproj')
shutil.rmtree(site, ignore_errors=True)
os.makedirs(os.path.join(site, 'bin'))
for f in ('Web.config', 'PrecompiledApp.config'):
    shutil.copy(os.path.join(src, f), site)
for d in ('App_Data', 'conf'):
    if os.path.isdir(os.path.join(src, d)):
        shutil.copytree(os.path.join(src, d), os.path.join(site, d))
os.makedirs(os.path.join(site, 'UploadFiles'))  # bills' QR images, e-invoice XML, receipt printer stand-in
if os.path.isdir(os.path.join(root, 'database')):
    shutil.copytree(os.path.join(root, 'database'), os.path.join(site, 'database'))
for f in glob.glob(os.path.join(vbsrc, 'bin', 'Debug', '*')):
    if os.path.isfile(f):
        shutil.copy(f, os.path.join(site, 'bin'))
# Bundles with a {version} wildcard need their folder (the static assets are not in the first commit).
for d in re.findall(r'"~/([^"]*)/[^/"]*\{version\}', open(os.path.join(src, 'BundleConfig.cs'), encoding='utf-8').read()):
    os.makedirs(os.path.join(site, d), exist_ok=True)
excluded = set(re.findall(r'<Compile Remove="([^"]+)"', open(vbproj, encoding='utf-8').read()))
mapped = {}
for path in glob.glob(os.path.join(vbsrc, '**', '*.vb'), recursive=True):
    rel = os.path.relpath(path, vbsrc)
    if rel in excluded or rel.startswith(('bin', 'obj')):
        continue
    text = open(path, encoding='utf-8-sig').read()
    for cls, body in re.findall(r'Public (?:Partial )?Class \[?(\w+)\]?(.*?)End Class', text, re.S):
        m = re.search(r'AppRelativeVirtualPath = "~(/[^"]+)"', body)
        if m:
            mapped[m.group(1)] = 'ASP.' + cls
        t = re.search(r'Inherits System\.Web\.UI\.PageTheme.*?Return "(/App_Themes/[^"]+?)/?"', body, re.S)
        if t:
            mapped[t.group(1)] = 'ASP.' + cls
def write(vpath, rtype, asm, typ):
    name = vpath.strip('/').replace('/', '.').lower()
    name = re.sub(r'[^a-z0-9._]', '_', name) + '.' + typ.split('.')[-1].lower() + '.compiled'
    with open(os.path.join(site, 'bin', name), 'w') as f:
        f.write('<?xml version="1.0" encoding="utf-8"?>\n<preserve resultType="%d" virtualPath="%s" hash="0" filehash="0" flags="110000" assembly="%s" type="%s"></preserve>\n' % (rtype, vpath, asm, typ))
for vpath, typ in sorted(mapped.items()):
    write(vpath, 3, 'DortenorWAuserControls', typ)
write('/global.asax', 8, 'DortenorWA', 'ASP.global_asax')
print('site laid out: %d pages, masters and user controls' % len(mapped))
