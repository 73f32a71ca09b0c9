/* Stand-in for scapi_ope.dll, the smart-card reader and card driver (a device), built as
 * libscapi_ope.so; Mono loads it for "scapi_ope.dll" through LD_LIBRARY_PATH.
 * The readers and the card come from the plain card file named by SMARTCARD_FILE, one
 * key=value a line: readers (names split by ';'), card_type, pid, cid, name_th, name_en, birth,
 * address, adm_version, adm_state, authorize (0 FP, 1 PIN), laser (hex), pin2 (ok or wrong),
 * pin2_tries, match (0 not match, 1 match, 2 matched), key. No pid means no card in the reader.
 * The cryptogram is FNV-1a (32 bit, hex) of key "|" random; the envelope is "key_id:cryptogram".
 * Errors: rc -1 with err_code 1 no card file, 2 unknown reader, 3 no card, 4 reader not open,
 * 5 applet not selected or unknown, 1001 wrong PIN. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define AID_MOI "A000000054480001"
#define AID_ADM "A000000084060002"

static int opened;
static char applet[40];
static int pin_failures;

static int card_value(const char *key, char *out, size_t size)
{
    const char *path = getenv("SMARTCARD_FILE");
    char line[2048];
    size_t klen = strlen(key);
    FILE *f;
    int found = 0;
    if (!path || !(f = fopen(path, "r")))
        return -1;
    while (!found && fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (strncmp(line, key, klen) == 0 && line[klen] == '=') {
            snprintf(out, size, "%s", line + klen + 1);
            found = 1;
        }
    }
    fclose(f);
    return found;
}

static int card_int(const char *key, int fallback)
{
    char v[32];
    return card_value(key, v, sizeof v) == 1 ? atoi(v) : fallback;
}

/* writes text into a caller's buffer of spaces, keeping its length */
static void put(char *buf, const char *text)
{
    size_t cap = strlen(buf), n = strlen(text);
    if (n > cap)
        n = cap;
    memcpy(buf, text, n);
}

static short fail(int *err, int code)
{
    *err = code;
    return -1;
}

static unsigned int fnv1a(const char *key, const char *random, int random_len)
{
    unsigned int h = 2166136261u;
    const char *p;
    for (p = key; *p; p++)
        h = (h ^ (unsigned char)*p) * 16777619u;
    h = (h ^ '|') * 16777619u;
    for (p = random; p < random + random_len && *p; p++)
        h = (h ^ (unsigned char)*p) * 16777619u;
    return h;
}

short List_Reader(char *reader_list, int *err_code)
{
    char readers[1024], entry[300], *name, *save;
    if (card_value("readers", readers, sizeof readers) != 1 || !readers[0])
        return fail(err_code, 1);
    reader_list[0] = 0;
    for (name = strtok_r(readers, ";", &save); name; name = strtok_r(NULL, ";", &save)) {
        snprintf(entry, sizeof entry, "%02d%s", (int)strlen(name), name);
        if (strlen(reader_list) + strlen(entry) < 1000)
            strcat(reader_list, entry);
    }
    *err_code = 0;
    return 0;
}

short Open_Reader(const char *reader_name, int *card_type, int *err_code)
{
    char readers[1024], wanted[300], pid[64], *name, *save;
    int known = 0;
    size_t n;
    if (card_value("readers", readers, sizeof readers) != 1)
        return fail(err_code, 1);
    snprintf(wanted, sizeof wanted, "%s", reader_name ? reader_name : "");
    for (n = strlen(wanted); n > 0 && wanted[n - 1] == ' '; n--)
        wanted[n - 1] = 0;
    for (name = strtok_r(readers, ";", &save); name; name = strtok_r(NULL, ";", &save))
        if (!wanted[0] || strcmp(name, wanted) == 0)
            known = 1;
    if (!known)
        return fail(err_code, 2);
    if (card_value("pid", pid, sizeof pid) != 1)
        return fail(err_code, 3);
    opened = 1;
    applet[0] = 0;
    *card_type = card_int("card_type", 1);
    *err_code = 0;
    return 0;
}

short CloseReader(void)
{
    opened = 0;
    applet[0] = 0;
    return 0;
}

short Select_Applet(const char *aid, int *err_code)
{
    if (!opened)
        return fail(err_code, 4);
    if (strcmp(aid, AID_MOI) != 0 && strcmp(aid, AID_ADM) != 0)
        return fail(err_code, 5);
    snprintf(applet, sizeof applet, "%s", aid);
    *err_code = 0;
    return 0;
}

/* folder 0 of the MOI applet: a 4 character header, then the 13 digit PID */
short Read_Data(int card_type, int folder, int offset, int len, char *data, int *err_code)
{
    char pid[64], record[80], part[80];
    (void)card_type;
    if (!opened)
        return fail(err_code, 4);
    if (strcmp(applet, AID_MOI) != 0 || folder != 0 || card_value("pid", pid, sizeof pid) != 1)
        return fail(err_code, 5);
    snprintf(record, sizeof record, "0001%s", pid);
    if (offset < 0 || offset > (int)strlen(record) || len < 0 || len >= (int)sizeof part)
        return fail(err_code, 5);
    snprintf(part, (size_t)len + 1, "%s", record + offset);
    put(data, part);
    *err_code = 0;
    return 0;
}

short GetCardInfo(char *cid, char *name_th, char *name_en, char *birth_day, char *address, int *status)
{
    char v[512];
    if (!opened) {
        *status = 4;
        return -1;
    }
    if (card_value("cid", v, sizeof v) == 1) put(cid, v);
    if (card_value("name_th", v, sizeof v) == 1) put(name_th, v);
    if (card_value("name_en", v, sizeof v) == 1) put(name_en, v);
    if (card_value("birth", v, sizeof v) == 1) put(birth_day, v);
    if (card_value("address", v, sizeof v) == 1) put(address, v);
    *status = 0;
    return 0;
}

short GetInfo_ADM(int card_type, char *version, int *state, int *authorize_fp, char *laser_id, int *err_code)
{
    char v[128];
    (void)card_type;
    if (!opened)
        return fail(err_code, 4);
    if (strcmp(applet, AID_ADM) != 0)
        return fail(err_code, 5);
    if (card_value("adm_version", v, sizeof v) == 1) put(version, v);
    if (card_value("laser", v, sizeof v) == 1) put(laser_id, v);
    *state = card_int("adm_state", 0);
    *authorize_fp = card_int("authorize", 1);
    *err_code = 0;
    return 0;
}

short SetRequired_FP(int card_type, int lang, int fp, int *err_code)
{
    (void)card_type; (void)lang; (void)fp;
    if (!opened)
        return fail(err_code, 4);
    if (strcmp(applet, AID_ADM) != 0)
        return fail(err_code, 5);
    *err_code = 0;
    return 0;
}

short Verify_PIN(int card_type, int pin_no, int lang, int *try_remain, int *err_code)
{
    char v[16];
    int tries = card_int("pin2_tries", 3);
    (void)card_type; (void)pin_no; (void)lang;
    if (!opened)
        return fail(err_code, 4);
    if (card_value("pin2", v, sizeof v) == 1 && strcmp(v, "ok") == 0) {
        *try_remain = tries;
        *err_code = 0;
        return 0;
    }
    pin_failures++;
    *try_remain = tries - pin_failures > 0 ? tries - pin_failures : 0;
    return fail(err_code, 1001);
}

short GetMatchStatus(int req_type, int req_mode, const char *in_buf, int in_size,
                     char *out_buf, int *out_size, int *match_stt, int *status)
{
    char key[256] = "", cryptogram[16];
    (void)req_type; (void)req_mode;
    if (!opened)
        return fail(status, 4);
    *match_stt = card_int("match", 1);
    *out_size = 0;
    if (*match_stt == 1) {
        card_value("key", key, sizeof key);
        snprintf(cryptogram, sizeof cryptogram, "%08X", fnv1a(key, in_buf, in_size));
        put(out_buf, cryptogram);
        *out_size = (int)strlen(cryptogram);
    }
    *status = 0;
    return 0;
}

short EnvelopeGMSx(int key_id, const char *cryptogram, int cryptogram_len, char *request,
                   int *request_len, int *status)
{
    char envelope[600];
    snprintf(envelope, sizeof envelope, "%d:%.*s", key_id, cryptogram_len, cryptogram);
    put(request, envelope);
    *request_len = (int)strlen(envelope);
    *status = 0;
    return 0;
}
