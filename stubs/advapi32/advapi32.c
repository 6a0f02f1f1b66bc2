/*
 * Stand-in for the Windows registry calls of advapi32.dll, which Linux lacks.
 * Modulo.RegistraExtension and DesRegistraExtension call RegSetValueA and RegDeleteKeyA to
 * register the file type; here each call writes one line naming the key and value to standard
 * error and reports success (0). Build: cc -shared -fPIC -o libadvapi32.so advapi32.c
 */
#include <stdio.h>

int RegSetValueA(int hKey, const char *lpSubKey, int dwType, const char *lpData, int cbData)
{
    fprintf(stderr, "RegSetValueA %s = %s\n", lpSubKey, lpData);
    return 0;
}

int RegDeleteKeyA(int hKey, const char *lpSubKey)
{
    fprintf(stderr, "RegDeleteKeyA %s\n", lpSubKey);
    return 0;
}
