/* Stand-in for the Windows user32 library (keyboard and mouse input blocking), which Linux lacks.
   GarraVex declares BlockInput from "user32"; built as libuser32.so beside GarraVex.exe, Mono loads
   this file instead. It keeps the blocked state and reports success, as BlockInput does. */
static int input_blocked;

int BlockInput(int fBlockIt)
{
    input_blocked = fBlockIt != 0;
    return 1;
}
