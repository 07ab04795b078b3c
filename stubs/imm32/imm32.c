/*
 * Stand-in for Windows' imm32.dll (Input Method Manager) under Mono on Linux.
 * The program calls ImmGetContext / ImmGetCompositionString / ImmReleaseContext to read the
 * reading (furigana) of text just committed by a Japanese IME. Here there is no IMM: every window
 * has no input context and no composition string, so callers see a reading of length 0 and typing
 * goes on as usual.
 *
 * Declarations in the program (VB, Integer = 32-bit):
 *   ImmGetContext(hWnd As Integer) As Integer
 *   ImmGetCompositionString(hIMC As Integer, dwIndex As Integer, ByRef lpBuf As Byte, dwBufLen As Integer) As Integer
 *   ImmReleaseContext(hWnd As Integer, hIMC As Integer) As Integer
 *
 * Build: gcc -shared -fPIC -O2 -o libimm32.so imm32.c   (see build.sh)
 */
#include <stdint.h>

#define EXPORT __attribute__((visibility("default")))

/* No input context for any window. */
EXPORT int32_t ImmGetContext(int32_t hWnd)
{
    (void)hWnd;
    return 0;
}

/* No composition: 0 bytes, nothing copied into lpBuf. */
EXPORT int32_t ImmGetCompositionString(int32_t hIMC, int32_t dwIndex, void *lpBuf, int32_t dwBufLen)
{
    (void)hIMC; (void)dwIndex; (void)lpBuf; (void)dwBufLen;
    return 0;
}

/* The ANSI and wide names Windows also exports, for declarations that resolve to them. */
EXPORT int32_t ImmGetCompositionStringA(int32_t hIMC, int32_t dwIndex, void *lpBuf, int32_t dwBufLen)
{
    return ImmGetCompositionString(hIMC, dwIndex, lpBuf, dwBufLen);
}

EXPORT int32_t ImmGetCompositionStringW(int32_t hIMC, int32_t dwIndex, void *lpBuf, int32_t dwBufLen)
{
    return ImmGetCompositionString(hIMC, dwIndex, lpBuf, dwBufLen);
}

/* Releasing the (null) context always succeeds, as on Windows (nonzero = success). */
EXPORT int32_t ImmReleaseContext(int32_t hWnd, int32_t hIMC)
{
    (void)hWnd; (void)hIMC;
    return 1;
}
