# Network namespaces for a run against the converter stand-in, sourced by start.sh and
# tests/run.sh. "netns_up NAME" makes NAME-pc (the PC's side, 10.47.0.1) and NAME-conv (the
# converter's side, 10.47.0.2), joined by a veth pair, each with a default route through the
# other, so broadcasts and group traffic stay between the two. "netns_down NAME" removes them.
netns_up() {
  netns_down "$1"
  ip netns add "$1-pc" && ip netns add "$1-conv" &&
  ip link add "$1-p" type veth peer name "$1-c" &&
  ip link set "$1-p" netns "$1-pc" && ip link set "$1-c" netns "$1-conv" &&
  ip -n "$1-pc" addr add 10.47.0.1/24 dev "$1-p" && ip -n "$1-conv" addr add 10.47.0.2/24 dev "$1-c" &&
  for ns in "$1-pc" "$1-conv"; do ip -n "$ns" link set lo up; done &&
  ip -n "$1-pc" link set "$1-p" up && ip -n "$1-conv" link set "$1-c" up &&
  ip -n "$1-pc" route add default via 10.47.0.2 && ip -n "$1-conv" route add default via 10.47.0.1
}
netns_down() {
  ip netns del "$1-pc" 2>/dev/null; ip netns del "$1-conv" 2>/dev/null; true
}
