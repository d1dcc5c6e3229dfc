#!/usr/bin/env bash
# Runs a .NET Framework program on Debian's 32-bit Mono runtime where the machine is amd64 (the
# program ran as a 32-bit process on Windows: My.Application.RunningOnNT64 is IntPtr.Size = 8),
# else on the system Mono.
#   tools/mono32.sh PROGRAM.exe [ARGS...]   runs it
#   tools/mono32.sh --install               only sets the 32-bit runtime up (as root)
# The i386 runtime (mono-runtime-sgen and mono-runtime-common at the system Mono's version, and
# libgdiplus) is unpacked with dpkg -x into /opt/mono32, and the i386 libraries it links against
# are installed with apt (never mono:i386, which would remove the 64-bit Mono). The folder is
# laid out so that the runtime finds the shared class libraries and its config by itself, and a
# managed program it starts (right.exe) runs on it too: usr/lib/mono links to /usr/lib/mono, and
# usr/etc/mono/config is /etc/mono/config with $mono_libdir pointing at the i386 helpers.
set -euo pipefail
dir=/opt/mono32
if [ "$(dpkg --print-architecture)" != amd64 ]; then
    [ "$1" = --install ] && exit 0
    exec mono "$@"
fi
if [ ! -x "$dir/usr/bin/mono-sgen" ]; then
    version=$(dpkg-query -W -f='${Version}' libmono-corlib4.5-cil)
    dpkg --add-architecture i386
    apt-get update >&2
    debs=$(mktemp -d)
    chmod 777 "$debs"   # apt-get download fetches as the user _apt
    (cd "$debs" && apt-get download "mono-runtime-sgen:i386=$version" "mono-runtime-common:i386=$version" libgdiplus:i386 >&2)
    mkdir -p "$dir.new"
    for deb in "$debs"/*.deb; do dpkg -x "$deb" "$dir.new"; done
    rm -rf "$debs" "$dir.new/etc"
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends --no-remove \
        libc6:i386 zlib1g:i386 libgssapi-krb5-2:i386 libcairo2:i386 libexif12:i386 libfontconfig1:i386 \
        libgif7:i386 libglib2.0-0:i386 libharfbuzz0b:i386 libjpeg62-turbo:i386 libpango-1.0-0:i386 \
        libpangocairo-1.0-0:i386 libpng16-16:i386 libtiff6:i386 libx11-6:i386 libxcursor1:i386 \
        libxinerama1:i386 libxrender1:i386 libxext6:i386 >&2
    ln -s /usr/lib/mono "$dir.new/usr/lib/mono"
    mkdir -p "$dir.new/usr/etc/mono"
    for e in /etc/mono/*; do
        [ "${e##*/}" = config ] || ln -s "$e" "$dir.new/usr/etc/mono/"
    done
    sed "s|\\\$mono_libdir|$dir/usr/lib|g" /etc/mono/config > "$dir.new/usr/etc/mono/config"
    mv "$dir.new" "$dir"
fi
[ "$1" = --install ] && exit 0
exec "$dir/usr/bin/mono-sgen" "$@"
