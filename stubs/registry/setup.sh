#!/usr/bin/env bash
# Stand-in for the machine registry keys Windows always has and the program reads or writes (Mono keeps
# HKEY_LOCAL_MACHINE as files under /etc/mono/registry/LocalMachine, empty at first):
# - Software\Microsoft\Windows\CurrentVersion\Run: the auto-start list frmSysConfig writes to (DF.fnSetAutoStart);
# - HARDWARE\DESCRIPTION\System\CentralProcessor\0, ProcessorNameString: the CPU name frmMemberAttendReg records,
#   taken from /proc/cpuinfo.
# Creates what is missing through Mono's own Microsoft.Win32.Registry (csharp, from mono-complete); leaves values
# that are there. Needs write access to Mono's machine registry (root).
set -euo pipefail
cpu="$(sed -n 's/^model name[[:space:]]*: //p' /proc/cpuinfo | head -1)"
script="$(mktemp --suffix=.cs)"
trap 'rm -f "$script"' EXIT
cat > "$script" <<CS
using Microsoft.Win32;
Registry.LocalMachine.CreateSubKey(@"Software\Microsoft\Windows\CurrentVersion\Run").Close();
var cpu = Registry.LocalMachine.CreateSubKey(@"HARDWARE\DESCRIPTION\System\CentralProcessor\0");
if (cpu.GetValue("ProcessorNameString") == null) cpu.SetValue("ProcessorNameString", "${cpu//\"/}");
cpu.Close();
System.Console.WriteLine("registry/setup.sh: HKLM Run key and CentralProcessor\\\\0 ready");
CS
csharp "$script"
