/* Stands in for user32.dll's GetSystemMetrics (VB Declare in GlobalState.vb).
   Answers the Windows default for the metrics the program asks for; 0 for any
   other index, as the Win32 call does for an unknown index. */
int GetSystemMetrics(int nIndex)
{
    switch (nIndex) {
    case 68: /* SM_CXDRAG: drag rectangle width, default 4 px */
    case 69: /* SM_CYDRAG: drag rectangle height, default 4 px */
        return 4;
    default:
        return 0;
    }
}
