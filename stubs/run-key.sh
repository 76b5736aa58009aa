#!/usr/bin/env bash
# STAND-IN for Windows' startup list: every Windows has the key
# HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run, Mono's registry starts without it.
# This makes that key exist in Mono's registry, so that "Load at startup" can write and remove its value.
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
