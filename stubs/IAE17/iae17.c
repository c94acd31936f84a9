/* Stand-in for IAE17.dll, the card terminal driver that 002_IngenicoClass calls (a Windows DLL
 * driving a payment terminal, neither to be had here). A native library exporting the functions
 * that clsIngenicoInterop declares, with the same Pack=1 structure layouts; Mono maps IAE17.dll
 * and msvcrt.dll (_controlfp) to it through IngenicoClass.dll.config. It plays the terminal too,
 * answering from its input: a payment is approved with its amount echoed, unless the amount is
 * zero, not a number, or over the stand-in card's ceiling (1000,00 EUR); a payment with
 * TipoStornoR set reverses the earlier payment named by its STAN; LastResult replays the last
 * answer; Closure reports the total of the approved payments less the reversals, then starts a
 * new day. Every call but Init* returns -1 until InitRS232 or InitEth sets a link. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#pragma pack(push, 1)
typedef struct { char COMPort[6]; unsigned char BaudRate, DataBits, Parity, StopBits; } TCOMParameters;
typedef struct { char IPAddress[16]; char Port[6]; } TETHParameters;
typedef struct {
    char Amount[9], ECRId[9], PaymentType[2], TerminalId[9], Contract[129], PreauthorizationCode[10],
         STAN[7], Ticket2Ecr[2], DatiAgg[2], TypeReprint[2], TipoStornoR[2], PANABI[6], IdAcquirer[12],
         DataStornoR[11], AuthorizationCode[7], DllType[2], DatiAggiuntiviIsoRisposta[3],
         DatiAggiuntiviTagRisposta[9], DatiAggiuntiviNumeroTag[5], DatiAggiuntiviTag1[101],
         DatiAggiuntiviTag2[101], DatiAggiuntiviTag3[101], DatiAggiuntiviTag4[101], ExtendedPaymentType[2];
} TECRData;
typedef struct {
    char TerminalId[9], AcquirerId[12], TransactionType[4], TransactionResult[3], KODescription[25],
         CardType[2], STAN[7], POSBalance[17], BankBalance[17], PAN[20], AuthorizationCode[7],
         OperationNumber[7], AmountAuth[7], PreauthorizationCode[7], ActionCode[4], DataTrs[8],
         AmountEcho[9], Ticket[4097], EsitoLetturaTrk2[4], Trk2[41], EsitoLetturaTrk1[4], Trk1[255],
         StatoPos[2], InfoRelease[65], DatiAggiuntiviDaGT[256];
} TPOSData;
#pragma pack(pop)
_Static_assert(sizeof(TECRData) == 644 && sizeof(TPOSData) == 4889, "layout of IngenicoClass");
_Static_assert(sizeof(TCOMParameters) == 10 && sizeof(TETHParameters) == 22, "layout of IngenicoClass");

#define CEILING_CENTS 100000L
#define MAX_OPS 1000
#define SET(field, ...) snprintf(field, sizeof(field), __VA_ARGS__)

static int linked, timeout_s = 60, ops_count;
static unsigned int last_stan;
static unsigned int fpu_word;
static TPOSData last;
static struct { int stan; long cents; int reversed; } ops[MAX_OPS];

static long parse_cents(const char *s, size_t size)
{
    size_t n = strnlen(s, size);
    if (n == 0 || n > 8) return -1;
    for (size_t i = 0; i < n; i++) if (s[i] < '0' || s[i] > '9') return -1;
    return atol(s);
}

static void answer(const TECRData *ecr, TPOSData *pos, const char *type, const char *ko)
{
    time_t now = time(NULL);
    memset(pos, 0, sizeof *pos);
    SET(pos->TerminalId, "%s", ecr->TerminalId[0] ? ecr->TerminalId : "00000001");
    SET(pos->AcquirerId, "%s", ecr->IdAcquirer[0] ? ecr->IdAcquirer : "00000000001");
    SET(pos->TransactionType, "%s", type);
    SET(pos->TransactionResult, ko ? "01" : "00");
    SET(pos->KODescription, "%s", ko ? ko : "");
    strftime(pos->DataTrs, sizeof pos->DataTrs, "%d%m%y", localtime(&now));
    SET(pos->StatoPos, "0");
    SET(pos->InfoRelease, "IAE17 stand-in 17.00");
}

static int charge(const TECRData *ecr, TPOSData *pos)
{
    long cents = parse_cents(ecr->Amount, sizeof ecr->Amount);
    const char *ko = cents <= 0 ? "IMPORTO NON VALIDO" : cents > CEILING_CENTS ? "PLAFOND INSUFFICIENTE"
                   : ops_count == MAX_OPS ? "CHIUSURA NECESSARIA" : NULL;
    answer(ecr, pos, "PAG", ko);
    SET(pos->AmountEcho, "%s", ecr->Amount);
    if (ko) {
        SET(pos->Ticket, "PAGAMENTO\nIMPORTO EUR %ld,%02ld\nOPERAZIONE NEGATA\n%s\n", cents < 0 ? 0 : cents / 100,
            cents < 0 ? 0 : cents % 100, ko);
        return 0;
    }
    last_stan = last_stan % 999999 + 1;
    ops[ops_count].stan = last_stan;
    ops[ops_count].cents = cents;
    ops[ops_count++].reversed = 0;
    SET(pos->STAN, "%06u", last_stan);
    SET(pos->OperationNumber, "%06u", last_stan);
    SET(pos->AuthorizationCode, "A%05u", last_stan % 100000);
    SET(pos->PAN, "************0000");
    SET(pos->CardType, "C");
    SET(pos->ActionCode, "000");
    SET(pos->Ticket, "PAGAMENTO\nSTAN %06u AUT A%05u\nIMPORTO EUR %ld,%02ld\nTRANSAZIONE ESEGUITA\n",
        last_stan, last_stan % 100000, cents / 100, cents % 100);
    return 0;
}

static int reverse(const TECRData *ecr, TPOSData *pos)
{
    int stan = atoi(ecr->STAN);
    for (int i = 0; i < ops_count; i++) {
        if (ops[i].stan != stan || ops[i].reversed) continue;
        ops[i].reversed = 1;
        answer(ecr, pos, "STO", NULL);
        SET(pos->STAN, "%06d", stan);
        SET(pos->AmountEcho, "%08ld", ops[i].cents);
        SET(pos->Ticket, "STORNO\nSTAN %06d\nIMPORTO EUR %ld,%02ld\nTRANSAZIONE ESEGUITA\n", stan,
            ops[i].cents / 100, ops[i].cents % 100);
        return 0;
    }
    answer(ecr, pos, "STO", "OPERAZIONE NON TROVATA");
    SET(pos->STAN, "%s", ecr->STAN);
    return 0;
}

void IAE17AX_GetVersion(char *text) { strcpy(text, "17.00"); }
void IAE17AX_Free(void) { linked = 0; }
void IAE17AX_SetTimeout(int timeout) { timeout_s = timeout; }
void IAE17AX_InitRS232(TCOMParameters *com) { linked = strnlen(com->COMPort, sizeof com->COMPort) > 0; }
void IAE17AX_InitEth(TETHParameters *eth)
{
    int port = atoi(eth->Port);
    linked = strnlen(eth->IPAddress, sizeof eth->IPAddress) > 0 && port > 0 && port < 65536;
}

int IAE17AX_Payment(TECRData *ecr, TPOSData *pos)
{
    if (!linked) return -1;
    int rc = ecr->TipoStornoR[0] ? reverse(ecr, pos) : charge(ecr, pos);
    last = *pos;
    return rc;
}

int IAE17AX_LastResult(TECRData *ecr, TPOSData *pos)
{
    if (!linked) return -1;
    *pos = last;
    return 0;
}

int IAE17AX_Status(TECRData *ecr, TPOSData *pos)
{
    if (!linked) return -1;
    answer(ecr, pos, "STA", NULL);
    return 0;
}

int IAE17AX_Closure(TECRData *ecr, TPOSData *pos)
{
    if (!linked) return -1;
    long total = 0;
    int count = 0;
    for (int i = 0; i < ops_count; i++) if (!ops[i].reversed) { total += ops[i].cents; count++; }
    answer(ecr, pos, "CHI", NULL);
    SET(pos->POSBalance, "%016ld", total);
    SET(pos->BankBalance, "%016ld", total);
    SET(pos->Ticket, "CHIUSURA\nOPERAZIONI %d\nTOTALE EUR %ld,%02ld\n", count, total / 100, total % 100);
    ops_count = 0;
    last = *pos;
    return 0;
}

/* msvcrt's _controlfp: keeps the control word the caller sets, touching only the masked bits. */
unsigned int _controlfp(unsigned int value, unsigned int mask)
{
    fpu_word = (fpu_word & ~mask) | (value & mask);
    return fpu_word;
}
