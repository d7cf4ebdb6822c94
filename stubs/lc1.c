/*
 * Stand-in for the USB lock's native library lc1.dll, which can't be had here.
 * It stands for one attached device: LC_open and LC_close open and close it, and
 * LC_passwd and LC_read always refuse. It holds no password and no product code.
 * Build: gcc -shared -fPIC -o stubs/liblc1.so stubs/lc1.c
 */

#define LC_HANDLE 1
#define LC_REFUSED 1

static int lc_is_open = 0;

int LC_open(int vendor, int index, int *handle)
{
    lc_is_open = 1;
    *handle = LC_HANDLE;
    return 0;
}

int LC_close(int handle)
{
    if (!lc_is_open || handle != LC_HANDLE)
        return LC_REFUSED;
    lc_is_open = 0;
    return 0;
}

int LC_passwd(int handle, int flag, const char *password)
{
    return LC_REFUSED;
}

int LC_read(int handle, int block, unsigned char *buffer)
{
    return LC_REFUSED;
}
