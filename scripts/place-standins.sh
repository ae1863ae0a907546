#!/bin/sh
# Builds the stand-ins for the outside programs (stubs/EdiClient, stubs/PreCheck) and puts them where the
# module looks for them. In each program folder given (default: the host's and the tests' bin folders; an empty
# BasePath is the program folder): the KT VAN client under KTEDI/ui/bin (EdiSendDir = {BasePath}\KTEDI\TR\GEN_IN\),
# PrjSuchong.exe, PrjBowanyo.exe, PrjBowanJe.exe and PreCheck.exe ([PreCheck] Program).
# The agency's claim program goes to /hira/ddmd/bin. Mono 6.8 does not map a drive letter: the module's
# c:\hira\... is a path relative to the working folder, read by VB Dir and Process.Start as c:/hira/... and by
# Directory.Exists and the file calls as one name with backslashes. So each program folder (the working folder
# to start the host and the tests from) also gets c:/hira -> /hira and the two such names that the code uses.
set -e
cd "$(dirname "$0")/.."
for p in stubs/EdiClient/EdiClient.vbproj stubs/PreCheck/PreCheck.vbproj; do dotnet build "$p" -v q -clp:NoSummary -nologo >/dev/null; done
out=stubs/EdiClient/bin/Debug/net48
mkdir -p /hira/ddmd/bin /hira/ddmd/conf /hira/ddmd/inbox
[ -f /hira/ddmd/conf/ddmd.properties ] || printf "[settings]\n" > /hira/ddmd/conf/ddmd.properties
cp $out/hira/*.exe /hira/ddmd/bin/
[ $# -gt 0 ] || set -- stubs/host/bin/Debug/net48 tests/bin/Debug/net48
for base in "$@"; do
  mkdir -p "$base/KTEDI/ui/bin" "$base/KTEDI/TR/GEN_IN" "$base/HIRAEDI/SEND" "$base/HIRAEDI/RECEIVE" "$base/c:"
  cp $out/van/*.exe "$base/KTEDI/ui/bin/"
  cp $out/base/*.exe "$base/"
  cp stubs/PreCheck/bin/Debug/net48/PreCheck.exe stubs/PreCheck/bin/Debug/net48/PreCheck.exe.config "$base/"
  ln -sfn /hira "$base/c:/hira"
  ln -sfn /hira/ddmd/bin "$base/c:\\hira\\ddmd\\bin"
  ln -sfn /hira/ddmd/conf/ddmd.properties "$base/c:\\hira\\ddmd\\conf\\ddmd.properties"
done
