/* Stand-in for the one Windows user32 function the plug-in declares (Windows DLLs can't be had
 * here): SetWindowLongA sets a 32-bit value of a window and returns the value it held before.
 * Built as libuser32.so beside the assemblies, which Mono loads for Lib "user32". */
#define SLOTS 64
static struct { int hwnd, index, value; } slots[SLOTS];
static int used;

int SetWindowLongA(int hwnd, int index, int value)
{
    int i, previous;
    for (i = 0; i < used; i++)
        if (slots[i].hwnd == hwnd && slots[i].index == index) {
            previous = slots[i].value;
            slots[i].value = value;
            return previous;
        }
    if (used < SLOTS) {
        slots[used].hwnd = hwnd;
        slots[used].index = index;
        slots[used].value = value;
        used++;
    }
    return 0;
}
