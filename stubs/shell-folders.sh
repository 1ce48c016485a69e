#!/bin/bash
# Stand-in for Windows' Explorer key HKCU\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders,
# which Mono's registry lacks: writes its values "My Video" and "My Pictures" for the current user into
# Mono's registry, pointing at Videos and Pictures under HOME (created if missing). It writes no other key.
set -e
key="$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/explorer/shell folders"
mkdir -p "$key" "$HOME/Videos" "$HOME/Pictures"
cat > "$key/values.xml" <<XML
<values>
<value name="My Video" type="string">$HOME/Videos</value>
<value name="My Pictures" type="string">$HOME/Pictures</value>
</values>
XML
