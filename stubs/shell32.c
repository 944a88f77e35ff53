/* Stand-in for ShellExecute of Windows' shell32, built into libshell32.so: a plain stand-in for
   opening the browser, it prints what it was asked to open. */
#include <stdio.h>

int ShellExecute(void *janela, const char *operacao, const char *arquivo, const char *parametros,
                 const char *pasta, int mostrar)
{
    printf("ShellExecute: %s %s\n", operacao ? operacao : "", arquivo ? arquivo : "");
    fflush(stdout);
    return 42;
}
