#!/usr/bin/env bash
# Installs what the program needs to build and run here (Mono with WinForms, libgdiplus, Xvfb).
set -euo pipefail
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! dpkg -s libgdiplus >/dev/null 2>&1; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete libgdiplus xvfb >/dev/null
fi
