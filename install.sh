# Installs the Debian packages it is given where they are missing, after apt-get update; sourced
# by start.sh and tests/run.sh.
install_missing() {
  local need="" p
  for p in "$@"; do dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"; done
  [ -z "$need" ] || { apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y $need; }
}
