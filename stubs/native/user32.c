/* Stand-in for the Windows user32 keyboard layout call LoadKeyboardLayoutA. */
#include <stdlib.h>

/* The handle of a layout such as "00000409" carries its language id in both halves. */
long long LoadKeyboardLayoutA(const char *klid, long long flags)
{
    long long id = klid ? strtoll(klid, NULL, 16) & 0xFFFF : 0;
    (void)flags;
    return id ? (id << 16) | id : 0;
}
