/* Stand-in for the Windows calls that Form1 declares: RegisterHotKey and UnregisterHotKey of
   user32.dll, GlobalAddAtomA and GlobalDeleteAtom of kernel32.dll. Windows itself is not rebuilt:
   no key is grabbed, and each call answers as Windows does on success. Built as libuser32.so and
   libkernel32.so, where Mono looks for "user32" and "kernel32". */

static unsigned short next_atom = 0xC000;

unsigned short GlobalAddAtomA(const char *name)
{
    return next_atom++;
}

unsigned short GlobalDeleteAtom(unsigned short atom)
{
    return 0;
}

int RegisterHotKey(void *hwnd, int id, unsigned int modifiers, unsigned int vk)
{
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    return 1;
}
