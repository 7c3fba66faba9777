#!/usr/bin/env bash
# Stand-in game install, for the game that is not to be had. Usage: standin.sh FOLDER COMMAND...
# Builds the native stand-ins of stubs/ with gcc, lays out under FOLDER what Populous.Info finds
# through the registry (36 palette files, the level levl2131.dat, the game as PopTB.exe and
# D3DPopTB.exe) and Mono's registry that points at it, then runs COMMAND with the environment
# that the program needs. Palette files and level already there are kept, so saved colours stay.
set -e
here=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1/install/data" "$1/install/levels" "$1/lib"
out=$(cd "$1" && pwd)
shift
install=$out/install
gcc -O2 -o "$install/PopTB.exe" "$here/game.c"
cp -f "$install/PopTB.exe" "$install/D3DPopTB.exe"
gcc -O2 -shared -fPIC -o "$out/lib/libkernel32.so" "$here/kernel32.c"
gcc -O2 -shared -fPIC -o "$out/lib/libuser32.so" "$here/user32.c"

# Palette: 1024 bytes; at 864..991 eight entries of R G B 0 each for blue, green, yellow, red.
entries() { for i in 1 2 3 4 5 6 7 8; do printf "\\x$1\\x$2\\x$3\\x00"; done; }
for c in {0..9} {a..z}; do
  f=$install/data/pal0-$c.dat
  [ -e "$f" ] || { head -c 864 /dev/zero; entries 20 40 e0; entries 30 b0 30; entries e0 d0 20; entries d0 20 20; head -c 32 /dev/zero; } > "$f"
done

# Level: 192136 bytes, first the 128x128 heights, cell X,Y as two little-endian bytes at
# 2 * (X * 128 + Y); 0 is water. land X Y HEIGHT COUNT raises COUNT cells from X,Y along Y.
level=$install/levels/levl2131.dat
land() {
  local cell i
  cell=$(printf '\\x%02x\\x%02x' $(($3 & 255)) $(($3 >> 8)))
  for ((i = 0; i < $4; i++)); do printf "$cell"; done |
    dd of="$level" bs=1 seek=$((2 * ($1 * 128 + $2))) conv=notrunc status=none
}
if [ ! -e "$level" ]; then
  head -c 192136 /dev/zero > "$level"
  for x in {20..40}; do land "$x" 80 300 21; done   # ordinary land
  land 90 90 1000 1                                 # above 900
  land 30 0 200 3                                   # on the edge row Y = 0
  land 62 66 400 1                                  # within 5 cells of 64,64
  land 3 3 250 1                                    # within 7 cells of 0,0
fi

reg="$out/registry/LocalMachine/software/bullfrog productions ltd/populous: the beginning"
mkdir -p "$reg"
printf '<values>\n<value name="InstallPath" type="string">%s</value>\n<value name="Language" type="int">0</value>\n</values>\n' "$install" > "$reg/values.xml"

export MONO_IOMAP=all MONO_REGISTRY_PATH=$out/registry LD_LIBRARY_PATH=$out/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}
exec "$@"
