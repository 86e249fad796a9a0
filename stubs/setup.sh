#!/bin/bash
# Makes this machine ready to build, test and run the program: installs Debian's mono-complete
# and xvfb where they are missing, builds the xsd2code stand-in, and links the tools that Form1's
# "CreateXML for JSON data" starts at Windows paths to the places where Mono finds them under
# MONO_IOMAP=all (drive letter dropped, backslashes as slashes): Mono's own xsd.exe for the
# Windows SDK's, and stubs/xsd2code for ESB's xsd2code.exe. Needs root.
set -e
cd "$(dirname "$0")"
if ! dpkg -s mono-complete xvfb xauth > /dev/null 2>&1; then
    apt-get update -q
    DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete xvfb xauth
fi
dotnet build xsd2code -v q -nologo
mkdir -p "/Program Files (x86)/Microsoft SDKs/Windows/v6.0A/bin" /ESB/Dev/Source/ESB/Base/Bin/Tools
ln -sf /usr/lib/mono/4.5/xsd.exe "/Program Files (x86)/Microsoft SDKs/Windows/v6.0A/bin/xsd.exe"
ln -sf "$PWD/xsd2code/bin/Debug/net48/xsd2code.exe" /ESB/Dev/Source/ESB/Base/Bin/Tools/xsd2code.exe
