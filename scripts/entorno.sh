# The environment MineLio runs in on Linux (sourced by scripts/iniciar and .ci/run): the drive
# "C:" is the real folder /C, Program Files under it, backslash paths through MONO_IOMAP, and the
# stand-ins for the servers the program talks to.
export MONO_IOMAP=all
export programfiles="/C/Program Files"
unset processor_architecture
mkdir -p /C
grep -q 'appserver.example' /etc/hosts || echo '127.0.0.1 appserver.example' >> /etc/hosts

start_stand_ins() { :; }
stop_stand_ins() { :; }
