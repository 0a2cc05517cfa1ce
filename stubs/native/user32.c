/* Stand-in for the Windows user32.dll members that the add-in reaches (there is no Windows here).
   Mono maps "user32"/"user32.dll" to this libuser32.so placed beside the assemblies. */

/* No key is ever held down in this host: the high bit is clear. */
short GetKeyState(int nVirtKey) { (void)nVirtKey; return 0; }
