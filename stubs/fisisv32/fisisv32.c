/*
 * Stand-in for FISISV32.DLL, the card reader library (CPS and Vitale cards) that the program declares in
 * DMP/src/Fisisv32.vb: the entry points the code calls, built with gcc into libfisisv32.so by the
 * Teleservices build and reached through the dllmap of Teleservices.dll.config.
 * There is no reader: the card in a reader is a text file named after the reader's resource (the ini's
 * rescps / resvitale, "CPS" and "Log_SV" by default) with ".txt", in the folder FISISV32_CARTES names
 * ("cartes" under the working folder without it); no file is no card. Each line of the file is one group
 * as RecupStruct gives it, "type|field|field|...", "code=NNNN" is a CPS holder's code, '#' starts a comment.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAX_GROUPES 64
#define MAX_LIGNE 4096

static int initialisee = 0;
static int nb_groupes = 0;
static int types[MAX_GROUPES];
static char groupes[MAX_GROUPES][4 * MAX_LIGNE + 16];

/* The codes of TrapSSVError (DMP/src/Fisisv32.vb) the stand-in returns. */
#define ERR_STRUCTURE_NON_EXISTANTE (-4)
#define ERR_BUFFER_TROP_PETIT (-2)
#define ERR_NON_INITIALISEE 62976
#define ERR_CPS_ABSENTE 61441
#define ERR_CODE_PORTEUR 61443
#define ERR_VITALE_ABSENTE 61457

/* Reads the card file of the reader into the groups; the holder's code goes into code (may be NULL).
   Returns 0, or 1 when there is no card in that reader. */
static int lire_carte(const char *lecteur, char *code, size_t taille_code)
{
    const char *dossier = getenv("FISISV32_CARTES");
    char chemin[1024], ligne[MAX_LIGNE];
    FILE *f;

    nb_groupes = 0;
    if (code) code[0] = 0;
    if (!lecteur || !*lecteur) return 1;
    snprintf(chemin, sizeof chemin, "%s/%s.txt", dossier && *dossier ? dossier : "cartes", lecteur);
    f = fopen(chemin, "r");
    if (!f) return 1;
    while (fgets(ligne, sizeof ligne, f) && nb_groupes < MAX_GROUPES) {
        char *p, *d;
        ligne[strcspn(ligne, "\r\n")] = 0;
        if (ligne[0] == '#' || ligne[0] == 0) continue;
        if (strncmp(ligne, "code=", 5) == 0) {
            if (code) snprintf(code, taille_code, "%s", ligne + 5);
            continue;
        }
        /* "type|a|b" becomes "00000type<#F>a<#F>b<#F>", the buffer form SSVBuffer2Bloc decodes. */
        types[nb_groupes] = atoi(ligne);
        d = groupes[nb_groupes];
        d += sprintf(d, "%06d", types[nb_groupes]);
        p = strchr(ligne, '|');
        while (p) {
            char *suite = strchr(p + 1, '|');
            size_t n = suite ? (size_t)(suite - p - 1) : strlen(p + 1);
            d += sprintf(d, "<#F>%.*s", (int)n, p + 1);
            p = suite;
        }
        strcpy(d, "<#F>");
        nb_groupes++;
    }
    fclose(f);
    return 0;
}

int FISISV_InitLIB(void) { initialisee = 1; nb_groupes = 0; return 0; }
int FISISV_TermLIB(void) { initialisee = 0; nb_groupes = 0; return 0; }
int FISISV_STS_InitLIB(void) { return initialisee ? 0 : ERR_NON_INITIALISEE; }
/* The lowest version initialiserLectureCartes accepts. */
int FISISV_VersionNumber(void) { return 33370; }
/* The reader's configuration: nothing to read without a reader, so no group. */
int FISISV_LireConfiguration(void) { nb_groupes = 0; return initialisee ? 0 : ERR_NON_INITIALISEE; }

int FISISV_LireCartePS(const char *lecteurCPS, const char *lecteurVIT, const char *codePorteur)
{
    char code[64];
    (void)lecteurVIT;
    if (!initialisee) return ERR_NON_INITIALISEE;
    if (lire_carte(lecteurCPS, code, sizeof code)) return ERR_CPS_ABSENTE;
    if (code[0] && (!codePorteur || strcmp(code, codePorteur) != 0)) {
        nb_groupes = 0;
        return ERR_CODE_PORTEUR;
    }
    return 0;
}

int FISISV_LireCarteVITALE(const char *lecteur, const char *dateJour, const char *datePres)
{
    (void)dateJour; (void)datePres;
    if (!initialisee) return ERR_NON_INITIALISEE;
    return lire_carte(lecteur, NULL, 0) ? ERR_VITALE_ABSENTE : 0;
}

/* Group iIndex of the card last read, copied into pbuf (lbuf characters); its type, or -4 past the last. */
int FISISV_RecupStruct(int iIndex, char *pbuf, int lbuf)
{
    size_t n;
    if (iIndex < 0 || iIndex >= nb_groupes) return ERR_STRUCTURE_NON_EXISTANTE;
    n = strlen(groupes[iIndex]);
    if (!pbuf || lbuf <= 0 || n >= (size_t)lbuf) return ERR_BUFFER_TROP_PETIT;
    memcpy(pbuf, groupes[iIndex], n + 1);
    return types[iIndex];
}
