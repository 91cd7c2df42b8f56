/* Stand-in for the Windows shell's SHChangeNotify (Shell32.dll). There is no shell here to
 * tell of a change, so it does nothing. Built into libShell32.so by Stubs.csproj. */
void SHChangeNotify(int eventId, int flags, void *item1, void *item2)
{
}
