/* Stand-in for the two INI functions of Windows' Kernel32 that the parts declare, built into
   libKernel32.so: real reading and writing of INI files, '\' taken as a path separator, sections and
   keys matched without case. Mono passes the strings as UTF-8. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

#define LINHA 4096
#define MAX_LINHAS 2048

static void caminho_unix(const char *origem, char *destino, size_t tamanho)
{
    size_t i;
    for (i = 0; origem[i] && i + 1 < tamanho; i++)
        destino[i] = origem[i] == '\\' ? '/' : origem[i];
    destino[i] = '\0';
}

static char *aparar(char *texto)
{
    char *fim;
    while (isspace((unsigned char)*texto))
        texto++;
    fim = texto + strlen(texto);
    while (fim > texto && isspace((unsigned char)fim[-1]))
        *--fim = '\0';
    return texto;
}

/* Section name of a "[name]" line, or NULL. Changes the line. */
static char *secao(char *linha)
{
    char *texto = aparar(linha), *fecha;
    if (*texto != '[' || !(fecha = strchr(texto, ']')))
        return NULL;
    *fecha = '\0';
    return aparar(texto + 1);
}

/* Key of a "key=value" line, or NULL; *valor receives the value. Changes the line. */
static char *chave(char *linha, char **valor)
{
    char *igual = strchr(linha, '=');
    if (!igual)
        return NULL;
    *igual = '\0';
    *valor = aparar(igual + 1);
    return aparar(linha);
}

/* VB passes a Declare's String arguments by reference, and Mono copies each buffer back as UTF-8 cut
   at the string's length in characters, which throws inside a character of more than one byte. So a
   buffer holding such characters keeps, for that copy, only the whole characters that fit (the caller
   never reads these arguments again). */
static void devolver(char *texto)
{
    size_t caracteres = 0, i, corte = 0;
    if (!texto)
        return;
    for (i = 0; texto[i]; i++)
        if (((unsigned char)texto[i] & 0xC0) != 0x80)
            caracteres++;
    if (caracteres == i)
        return;
    for (i = 0; i <= caracteres; i++)
        if (((unsigned char)texto[i] & 0xC0) != 0x80)
            corte = i;
    memset(texto + corte, 0, caracteres - corte + 1);
}

static int copiar(char *destino, int tamanho, const char *origem)
{
    int n = (int)strlen(origem);
    if (tamanho <= 0)
        return 0;
    if (n > tamanho - 1)
        n = tamanho - 1;
    memcpy(destino, origem, n);
    destino[n] = '\0';
    return n;
}

int GetPrivateProfileString(char *app, char *key, char *padrao, char *retorno, int tamanho, char *arquivo)
{
    char nome[LINHA], linha[LINHA], *atual, *valor;
    int dentro = 0, n = -1;
    FILE *f;
    caminho_unix(arquivo, nome, sizeof nome);
    if ((f = fopen(nome, "r"))) {
        while (n < 0 && fgets(linha, sizeof linha, f)) {
            if ((atual = secao(linha)))
                dentro = strcasecmp(atual, app) == 0;
            else if (dentro && (atual = chave(linha, &valor)) && strcasecmp(atual, key) == 0)
                n = copiar(retorno, tamanho, valor);
        }
        fclose(f);
    }
    if (n < 0)
        n = copiar(retorno, tamanho, padrao ? padrao : "");
    devolver(app);
    devolver(key);
    devolver(padrao);
    devolver(arquivo);
    return n;
}

int WritePrivateProfileString(char *app, char *key, char *texto, char *arquivo)
{
    static char linhas[MAX_LINHAS][LINHA];
    char nome[LINHA], copia[LINHA], *atual, *valor;
    int n = 0, i, dentro = 0, fim_secao = -1, trocada = -1;
    FILE *f;
    caminho_unix(arquivo, nome, sizeof nome);
    if ((f = fopen(nome, "r"))) {
        while (n < MAX_LINHAS - 2 && fgets(linhas[n], LINHA, f)) {
            linhas[n][strcspn(linhas[n], "\r\n")] = '\0';
            strcpy(copia, linhas[n]);
            if ((atual = secao(copia))) {
                dentro = strcasecmp(atual, app) == 0;
                if (dentro)
                    fim_secao = n;
            } else if (dentro) {
                strcpy(copia, linhas[n]);
                if ((atual = chave(copia, &valor)) && strcasecmp(atual, key) == 0)
                    trocada = n;
                if (*aparar(copia))
                    fim_secao = n;
            }
            n++;
        }
        fclose(f);
    }
    if (trocada < 0) {
        if (fim_secao < 0) {
            snprintf(linhas[n++], LINHA, "[%s]", app);
            fim_secao = n - 1;
        }
        for (i = n; i > fim_secao + 1; i--)
            strcpy(linhas[i], linhas[i - 1]);
        trocada = fim_secao + 1;
        n++;
    }
    snprintf(linhas[trocada], LINHA, "%s=%s", key, texto);
    if (!(f = fopen(nome, "w")))
        return 0;
    for (i = 0; i < n; i++)
        fprintf(f, "%s\r\n", linhas[i]);
    fclose(f);
    devolver(app);
    devolver(key);
    devolver(texto);
    devolver(arquivo);
    return 1;
}
