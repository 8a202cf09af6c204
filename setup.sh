#!/usr/bin/env bash
# 実行とテストに必要なもの（Mono、Xvfb、日本語フォント）を Debian のパッケージから入れます。root で実行します。
set -euo pipefail
cd "$(dirname "$0")"
pkgs="mono-devel libmono-system-windows-forms4.0-cil xvfb xauth fonts-ipafont-mincho fonts-ipafont-gothic"
missing=$(for p in $pkgs; do dpkg -s "$p" >/dev/null 2>&1 || echo "$p"; done)
if [ -n "$missing" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $missing >/dev/null
fi
# Windows の日本語フォントの代わり（stubs/ の説明を参照）
install -m 644 stubs/60-windows-japanese-fonts.conf /etc/fonts/conf.d/
fc-cache -f >/dev/null
