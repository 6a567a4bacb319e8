/*
 * Stand-in for the one function of Windows' user32 that the program declares
 * (GetWindowThreadProcessId). Built as libuser32.so beside LogicielEcoleVelo.exe, where Mono
 * looks for "user32.dll". There are no Windows windows here: the only handle asked about is the
 * Excel stand-in's, 0, which names none, so the answer is the one Windows gives for such a
 * handle: 0, with the process id left as it is.
 */
int GetWindowThreadProcessId(void *hWnd, int *lpdwProcessId)
{
    (void)hWnd;
    (void)lpdwProcessId;
    return 0;
}
