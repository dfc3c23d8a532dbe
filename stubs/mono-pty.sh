# Test and start set-up, not product code: Mono's SerialPort.Open sets DTR/RTS through
# MonoPosixHelper's set_signal, an ioctl that a pseudo-terminal refuses ("Inappropriate ioctl").
# Sourcing this file writes a copy of Mono's config whose set_signal entry points at a harmless
# function of the same library, and exports MONO_CONFIG so that every mono started after it uses it.
MONO_CONFIG=${TMPDIR:-/tmp}/mono-pty.config
sed 's|^\(\s*<dllmap dll="MonoPosixHelper" target="[^"]*" os="!windows"\) */>|\1><dllentry dll="/usr/lib/libMonoPosixHelper.so" name="set_signal" target="get_bytes_in_buffer"/></dllmap>|' \
    /etc/mono/config > "$MONO_CONFIG"
export MONO_CONFIG
