/* STAND-IN for DirrecAPI.dll, the SDK of the Olympus DirectRec remote control (a device), built
 * as libDirrecAPI.so beside the program. No device is attached here: initialization succeeds,
 * no device ever arrives, and any call naming a device answers "invalid handle". */
#define DR_ERROR_SUCCESS 0
#define DR_ERROR_INVALID_HANDLE 0x201

int DrInitialize(int hNotificationWnd) { return DR_ERROR_SUCCESS; }
int DrUninitialize(void) { return DR_ERROR_SUCCESS; }
int DrOpen(int hDevice, int hNotificationWnd, int bEnableButtonCustomize) { return DR_ERROR_INVALID_HANDLE; }
int DrClose(int hDevice) { return DR_ERROR_INVALID_HANDLE; }
int DrGetDevItem(int hDevice, int itemId, char *buffer, int *bufferSize) { return DR_ERROR_INVALID_HANDLE; }
int DrSetDevItem(int hDevice, int itemId, const char *buffer, int bufferSize) { return DR_ERROR_INVALID_HANDLE; }
int DrGetCustomBtnID(int hDevice, unsigned char buttonId, unsigned char *functionId) { return DR_ERROR_INVALID_HANDLE; }
