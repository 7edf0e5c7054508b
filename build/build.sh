#!/bin/bash
# Builds the program: the Microsoft.Web.Infrastructure stand-in package into build/feed, then the
# C# and VB projects (the VB project references the C# project and the DevExpress stand-in).
set -e
cd "$(dirname "$0")/.."
mkdir -p build/feed
python3 build/strings_res.py
python3 - <<'PY'
import zipfile
with zipfile.ZipFile('build/feed/microsoft.web.infrastructure.1.0.0.nupkg', 'w') as z:
    z.write('build/feed-src/Microsoft.Web.Infrastructure.nuspec', 'Microsoft.Web.Infrastructure.nuspec')
    z.write('build/feed-src/lib/net40/_._', 'lib/net40/_._')
PY
dotnet build -nologo -v q -clp:ErrorsOnly DortenorWAuserControls/src/DortenorWAuserControls.vbproj "$@"
