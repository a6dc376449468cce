/* Stand-in for the Windows user32 keyboard layout call LoadKeyboardLayoutA. */
#include <stdint.h>
#include <stdlib.h>

/* The handle of a layout such as "00000409" carries its language id in both halves. */
void *LoadKeyboardLayoutA(const char *klid, unsigned int flags)
{
    long long id = klid ? strtoll(klid, NULL, 16) & 0xFFFF : 0;
    (void)flags;
    return (void *)(intptr_t)(id ? (id << 16) | id : 0);
}
