// The structures the global Module's imports name. Only pointers to them are passed (null here).
[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)]
struct _SECURITY_ATTRIBUTES { public uint nLength; public System.IntPtr lpSecurityDescriptor; public int bInheritHandle; }

[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)]
struct _OVERLAPPED { public System.UIntPtr Internal, InternalHigh; public uint Offset, OffsetHigh; public System.IntPtr hEvent; }

// The vital box driver's sync-lane and set-array records; no code here reads their fields.
struct tSync { }

struct tSetArray { }
