/*
 * ftd2xx.c - Stand-in für FTDIs D2XX-Treiber (FTD2XX.DLL) und den Motorregler
 * ("SinusLeistungsSteller") dahinter. Kein echter Treiber, kein echtes Gerät:
 * eine kleine Bibliothek für Linux/Mono, die die D2XX-Funktionen der Declares in
 * LORMETROCom/src/LORMETRO_DLL.vb exportiert und den Regler simuliert
 * (Rahmen, Antworten, Tracespeicher und Szenarien).
 * Jede Antwort wird aus dem Zustand des simulierten Reglers und der Anfrage
 * berechnet. Szenario aus FTD2XX_SCENARIO (standard, password, mux, bootloader,
 * old, slr, none; Vorgabe standard), gelesen bei jedem FT_ListDevices (neues
 * Einstecken setzt den Zustand zurück); Passwort von "password" aus
 * FTD2XX_PASSWORD (Vorgabe "geheim").
 * Bau: gcc -shared -fPIC -o libftd2xx-stub.so ftd2xx.c -lpthread
 *
 * Festlegungen dieses Stand-ins:
 *  - T (0x54) mit L >= 5: [3..4] = Iq-Sollwert wie S [7..8] (LE, Bit 15 Vorzeichen),
 *    0 beendet ihn; der nächste Status zeigt ihn als Iq.
 *  - MUX: Zonen 0 und 1 haben je einen Regler, in den übrigen antwortet der MUX
 *    selbst (Projekt 4).
 *  - Codieren: out[i] = in[i] + Schlüssel(SN, i), Decodieren zieht ihn wieder ab.
 *  - Optionen: P[200] ist das Optionsbyte (S [16]); X schreibt es mit (codieren.Optionen_richtig_stellen).
 *  - Trace-Kopf (F,4;0): Zweibytewerte LE wie im Status.
 */
#include <math.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

#define FT_OK 0
#define FT_INVALID_HANDLE 1
#define FT_DEVICE_NOT_FOUND 2

#define KAPAZITAET 8000 /* Flash_Address_max: Datensätze im Tracespeicher */
#define SATZ 12         /* Bytes je Datensatz */
#define QMAX 8192
#define LOESCHDAUER 1.0 /* s bis zur Antwort auf F,5;FF 00 */

typedef struct {
    int projekt, variante, volt, ampere;
    unsigned sn;
    int tag, monat, jahr;
    char firmware[9];
    unsigned char optionen;
    int maxrpm, amps10;
    double phase;
    char passwort[8]; /* 8 Bytes, mit 0 aufgefüllt; alles 0 = kein Passwort */
    int gesperrt;
    unsigned char servooffset;
    unsigned testpuls;  /* µs, 0 = kein Testsignal */
    unsigned sollwert;  /* Iq-Sollwert aus T, 0 = keiner */
    unsigned char P[256];
    uint16_t kurve[1536];
    char kurvenname[32];
    unsigned char rb_flags, tb_time;
    unsigned char trace[KAPAZITAET][SATZ];
    int tr_anfang, tr_anzahl, lese_pos, lese_ende;
    double letzter_satz;
} Einheit;

static struct {
    int bereit, szenario_none, geraete;
    int offen, handle, naechster_handle;
    int mux, zone, boot;
    Einheit e[3];
    int n;
    unsigned char q[QMAX];
    int qlen;
    unsigned char wartend[260];
    int wartend_len;
    double wartend_zeit;
    int lese_timeout;
    double t0;
    unsigned char code_ein[256], code_aus[256];
} G;

static pthread_mutex_t mtx = PTHREAD_MUTEX_INITIALIZER;

static double jetzt(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec * 1e-9;
}

static double zeit(void) { return jetzt() - G.t0; }

static void le16(unsigned char *b, int i, unsigned v) { b[i] = v & 255; b[i + 1] = (v >> 8) & 255; }
static void be16(unsigned char *b, int i, unsigned v) { b[i] = (v >> 8) & 255; b[i + 1] = v & 255; }

/* Betrag/Vorzeichen: Bit 15 = Vorzeichen */
static unsigned vorzeichen_betrag(double wert, double vollausschlag, double skala)
{
    unsigned betrag = (unsigned)lround(fabs(wert) * skala / vollausschlag);
    if (betrag > 0x7FFF) betrag = 0x7FFF;
    return betrag | (wert < 0 ? 0x8000 : 0);
}

/* Spannungsmaßstab des Reglers (V je Rohwert), wie ihn COM_C aus Projekt und Nennspannung ableitet */
static double vskala(const Einheit *e)
{
    static const int volt[] = {24, 42, 60, 85, 400};
    static const double p13[] = {0.027155, 0.045621, 0.064623, 0.094497, 0.064623};
    static const double p5[] = {0.00749206361, 0.0124542117, 0.0179511588, 0.0265250295, 0.118063495};
    for (int i = 0; i < 5; i++)
        if (e->volt == volt[i]) return e->projekt == 5 ? p5[i] : p13[i];
    return 0.064623;
}

static Einheit *aktiv(void)
{
    if (!G.mux) return &G.e[0];
    return G.zone < 2 ? &G.e[G.zone] : &G.e[2];
}

/* ---- Simulation: langsam bewegte Messwerte ---- */
typedef struct { double rpm, iq, id, ubat; int t1, t2; unsigned us; } Messung;

static Messung messen(const Einheit *e, double t)
{
    Messung m;
    double w = 2 * M_PI, p = e->phase;
    m.rpm = 2500 + 1500 * sin(w * t / 20 + p);
    m.iq = 20 + 10 * sin(w * t / 13 + p);
    m.id = -5 + 2 * sin(w * t / 7 + p);
    m.ubat = 0.8 * e->volt + 0.5 * sin(w * t / 30 + p);
    m.t1 = (int)lround(93 + 7 * sin(w * t / 60 + p)); /* Rohwert 86 = 25 °C */
    m.t2 = (int)lround(90 + 5 * sin(w * t / 45 + p));
    m.us = e->testpuls ? e->testpuls : (unsigned)lround(1500 + 400 * sin(w * t / 10 + p));
    return m;
}

/* S-Layout [3..61] */
static void status_bytes(const Einheit *e, double t, unsigned char *b)
{
    Messung m = messen(e, t);
    unsigned max = e->tr_anzahl;
    memset(b, 0, 62);
    le16(b, 3, (unsigned)lround(m.ubat / vskala(e)));
    le16(b, 5, vorzeichen_betrag(m.rpm, e->maxrpm, 10922));
    le16(b, 7, e->sollwert ? e->sollwert : vorzeichen_betrag(m.iq, e->amps10 / 10.0, 4096));
    le16(b, 9, vorzeichen_betrag(m.id, e->amps10 / 10.0, 4096));
    b[11] = m.t1;
    b[12] = m.t2;
    b[16] = e->optionen;
    le16(b, 17, e->maxrpm);
    le16(b, 19, e->amps10);
    b[21] = e->rb_flags;
    b[22] = e->tb_time;
    le16(b, 23, max);
    b[25] = e->servooffset;
    le16(b, 26, m.us);
    le16(b, 28, KAPAZITAET);
    b[41] = e->gesperrt ? 0 : 1;
    b[61] = 2;
}

/* ---- Tracespeicher ---- */
static double periode(const Einheit *e)
{
    double p = e->tb_time <= 100 ? e->tb_time * 0.1 : (200 - e->tb_time) * 0.001;
    return p > 0 ? p : 0.1;
}

static void trace_fortschreiben(Einheit *e, double t)
{
    double p = periode(e);
    if (t - e->letzter_satz > KAPAZITAET * p) e->letzter_satz = t - KAPAZITAET * p;
    while (e->letzter_satz + p <= t) {
        unsigned char s[62];
        e->letzter_satz += p;
        if (e->tr_anzahl == KAPAZITAET) {
            if (!(e->rb_flags & 1)) { e->letzter_satz = t; break; }
            e->tr_anfang = (e->tr_anfang + 1) % KAPAZITAET;
            e->tr_anzahl--;
        }
        status_bytes(e, e->letzter_satz, s);
        unsigned char *r = e->trace[(e->tr_anfang + e->tr_anzahl) % KAPAZITAET];
        memcpy(r, s + 3, 10);
        memcpy(r + 10, s + 26, 2);
        e->tr_anzahl++;
    }
}

/* ---- Einheiten und Szenarien ---- */
static void einheit(Einheit *e, int projekt, unsigned sn, int volt, int ampere, const char *fw, double phase)
{
    memset(e, 0, sizeof *e);
    e->projekt = projekt;
    e->sn = sn;
    e->volt = volt;
    e->ampere = ampere;
    e->variante = projekt == 5 ? 3 : 0;
    e->tag = 15; e->monat = 3; e->jahr = 2021;
    memcpy(e->firmware, fw, 8);
    e->optionen = 0x9D;
    e->maxrpm = 5000;
    e->amps10 = 1000;
    e->phase = phase;
    e->tb_time = 10;
    for (int i = 0; i < 208; i++) e->P[i] = (unsigned char)(i * 7 + sn);
    e->P[200] = e->optionen; /* Optionsbyte im Parameterspeicher: X schreibt es, S meldet es */
    memcpy(e->P + 208, "Standard", 8);
    memcpy(e->P + 216, "Kurve1\0\0", 8);
    strcpy(e->kurvenname, "Standardkurve");
    /* Signalkurve: Neutral 1450..1550 µs (Feststellbremse), darüber vorwärts, darunter rückwärts */
    for (int n = 0; n < 1536; n++) {
        int us = 732 + n, soll = 0;
        uint16_t bits = 0;
        if (us > 1550) soll = (us - 1550) * 1023 / 450;
        else if (us < 1450) { soll = (1450 - us) * 1023 / 450; bits = 0x8000; }
        else bits = 0x4000;
        if (soll > 1023) soll = 1023;
        e->kurve[n] = bits | soll;
    }
    e->letzter_satz = -300 * periode(e); /* einige Datensätze von vor dem Einstecken */
    trace_fortschreiben(e, 0);
}

static void einstecken(void)
{
    const char *s = getenv("FTD2XX_SCENARIO");
    const char *pw = getenv("FTD2XX_PASSWORD");
    if (!s || !*s) s = "standard";
    if (!pw || !*pw) pw = "geheim";
    memset(&G, 0, sizeof G);
    G.bereit = 1;
    G.t0 = jetzt();
    G.lese_timeout = 1000;
    G.naechster_handle = 1;
    G.n = 1;
    G.geraete = strcmp(s, "none") != 0;
    if (!strcmp(s, "slr")) einheit(&G.e[0], 5, 281, 60, 70, "SLR1.509", 0);
    else einheit(&G.e[0], 1, 281, 60, 70, strcmp(s, "old") ? "SLS1.509" : "SLS1.490", 0);
    if (!strcmp(s, "password")) {
        strncpy(G.e[0].passwort, pw, 8);
        G.e[0].gesperrt = 1;
    }
    if (!strcmp(s, "bootloader")) G.boot = 1;
    if (!strcmp(s, "mux")) {
        G.mux = 1;
        G.n = 3;
        einheit(&G.e[1], 1, 282, 42, 100, "SLS1.509", 1.7);
        einheit(&G.e[2], 4, 17, 60, 0, "MUX01509", 3.4);
    }
}

static void bereit(void)
{
    if (!G.bereit) einstecken();
}

/* ---- Antworten ---- */
static void senden(const unsigned char *r)
{
    if (G.qlen + r[1] + 1 <= QMAX) {
        memcpy(G.q + G.qlen, r, r[1] + 1);
        G.qlen += r[1] + 1;
    }
}

/* baut [3F L tag daten… cs] in r; daten liegen schon ab r[3] */
static unsigned char *rahmen(unsigned char *r, int tag, int n)
{
    unsigned cs = 0;
    r[0] = 0x3F;
    r[1] = 3 + n;
    r[2] = tag;
    for (int i = 0; i < r[1]; i++) cs += r[i];
    r[r[1]] = cs & 255;
    return r;
}

static void antwort_c(const Einheit *e, unsigned char *r)
{
    /* Stromkennung: I = K / (b10 · b9) / 7.071 · 5, K = 250000 (Projekt 5) sonst 260000 */
    double k = e->projekt == 5 ? 250000 : 260000, grenze = e->projekt == 5 ? 255 : 251;
    double produkt = e->ampere ? k * 5 / (7.071 * e->ampere) : 0;
    int b10 = produkt ? (int)ceil(produkt / grenze) : 0;
    int jahr = e->jahr - 2000;
    r[3] = e->projekt;
    le16(r, 4, e->sn);
    r[6] = (e->tag & 31) | ((jahr >> 4) << 5);
    r[7] = (e->monat << 4) | (jahr & 15);
    r[8] = e->volt & 255;
    r[9] = b10 ? (int)lround(produkt / b10) : 0;
    r[10] = b10;
    memcpy(r + 11, e->firmware, 8);
    r[21] = e->projekt == 5 ? e->volt >> 8 : 0;
    r[22] = e->variante;
}

static void antwort_a(const Einheit *e, double t, unsigned char *r)
{
    Messung m = messen(e, t);
    be16(r, 3, 25);    /* R 25 mΩ */
    be16(r, 5, 100);   /* Lq 100 µH */
    be16(r, 7, 919);   /* Ke */
    r[9] = 4;          /* Polpaare */
    be16(r, 16, e->projekt == 5 ? 1000 : 10922); /* Spd0: Enddrehzahl */
    be16(r, 18, 4095);
    be16(r, 20, 4095);
    r[22] = r[23] = r[24] = 64;
    be16(r, 25, e->amps10);
    be16(r, 27, e->maxrpm);
    le16(r, 30, (unsigned)lround(m.ubat / vskala(e)));
    le16(r, 32, vorzeichen_betrag(m.rpm, e->maxrpm, 10922));
    le16(r, 34, e->sollwert ? e->sollwert : vorzeichen_betrag(m.iq, e->amps10 / 10.0, 4096));
    le16(r, 36, vorzeichen_betrag(m.id, e->amps10 / 10.0, 4096));
    be16(r, 38, 100);  /* Ld 100 µH */
    le16(r, 40, 0);    /* M0 ·0.001 */
    le16(r, 42, 4);    /* M1 ·0.001 */
    le16(r, 44, 20);   /* M2 ·1e-6 */
    le16(r, 46, 2000); /* E0 ·0.001 */
    le16(r, 48, 200);  /* E1 ·0.001 */
    le16(r, 50, 20000);/* E2 ·1e-6 */
}

static void antwort_vect(const Einheit *e, double t, unsigned char *r)
{
    Messung m = messen(e, t);
    double ke = 0.919, rs = 0.025, l = 100e-6;
    double up = m.rpm / 1000 * ke, omega = m.rpm * 4 * 2 * M_PI / 60;
    double uq = up + m.iq * rs + m.id * omega * l, ud = m.id * rs - m.iq * omega * l;
    le16(r, 3, e->maxrpm);
    le16(r, 5, (uint16_t)(int16_t)lround(m.rpm * 10922 / e->maxrpm));
    le16(r, 7, 919);
    r[9] = 4;
    le16(r, 10, (uint16_t)(int16_t)lround(m.iq * 4096 / (e->amps10 / 10.0)));
    le16(r, 12, (uint16_t)(int16_t)lround(m.id * 4096 / (e->amps10 / 10.0)));
    le16(r, 14, 25);
    le16(r, 16, 100);
    le16(r, 18, e->amps10);
    le16(r, 20, (uint16_t)(int16_t)lround(uq * 100));
    le16(r, 22, (uint16_t)(int16_t)lround(ud * 100));
}

/* Stromprofil: Kopf, dann (Drehzahl, Strom)-Paare bis zum ersten Drehzahlbyte FF */
static void stromprofil(unsigned char *b, const unsigned char *paare, int n)
{
    b[0] = 0;
    b[1] = n;
    memcpy(b + 2, paare, 2 * n);
}

static void antwort_g(const Einheit *e, int block, unsigned char *r)
{
    unsigned char *d = r + 3;
    memset(d, 0xFF, 128);
    if (block < 24) {
        for (int k = 0; k < 64; k++) le16(d, 2 * k, e->kurve[block * 64 + k]);
    } else if (block == 24) {
        memset(d, 0, 128);
        d[1] = 0xA1;
        memcpy(d + 96, e->kurvenname, 32);
    } else if (block == 36 || block == 37) {
        static const unsigned char mot1[] = {0, 255, 128, 255, 200, 180, 255, 110};
        static const unsigned char mot2[] = {0, 150, 128, 150, 200, 110, 255, 70};
        const unsigned char *p = block == 36 ? mot1 : mot2;
        stromprofil(d, p, 4);
        stromprofil(d + 64, p, 4);
    }
}

static void antwort_trace_kopf(Einheit *e, unsigned char *r)
{
    e->lese_pos = 0;
    e->lese_ende = e->tr_anzahl;
    r[3] = 1;
    r[4] = e->projekt;
    le16(r, 5, e->sn);
    le16(r, 7, e->volt);
    le16(r, 9, e->maxrpm);
    le16(r, 11, e->amps10);
    r[13] = e->tb_time;
    r[14] = e->rb_flags;
    le16(r, 15, e->lese_ende);
    r[17] = SATZ;
    memcpy(r + 18, e->firmware, 8);
    r[26] = 0;
}

static int antwort_trace_saetze(Einheit *e, unsigned char *r)
{
    int n = 0;
    while (n < 20 && e->lese_pos < e->lese_ende) {
        memcpy(r + 3 + SATZ * n, e->trace[(e->tr_anfang + e->lese_pos) % KAPAZITAET], SATZ);
        e->lese_pos++;
        n++;
    }
    return SATZ * n;
}

static unsigned char schluessel(const Einheit *e, int i) { return (e->sn * 31 + i * 17 + 0x5A) & 255; }

static void codieren(const Einheit *e, int richtung)
{
    for (int i = 0; i < 256; i++) G.code_aus[i] = G.code_ein[i] + richtung * schluessel(e, i);
}

static void anfrage(const unsigned char *b, int n)
{
    unsigned char r[260];
    unsigned cs = 0;
    Einheit *e = aktiv();
    double t = zeit();
    int L, daten = 0;

    if (n == 1) { /* echoUSB: nur der Bootloader antwortet, mit dem Projekt */
        if (G.boot && G.qlen < QMAX) G.q[G.qlen++] = e->projekt;
        return;
    }
    if (n == 2064) { /* echoUSB_SLR: ein Firmwareblock, Antwort 3F 03 00 42 */
        senden(rahmen(r, 0, 0));
        return;
    }
    if (n < 4 || b[0] != 0x21 || b[1] < 3 || n != b[1] + 1) return;
    L = b[1];
    for (int i = 0; i < L; i++) cs += b[i];
    if ((cs & 255) != b[L]) return;

    for (int i = 0; i < G.n; i++) trace_fortschreiben(&G.e[i], t);
    memset(r, 0, sizeof r);
    switch (b[2]) {
    case 0x43: antwort_c(e, r); daten = 20; break;
    case 0x53:
    case 0x54:
        if (b[2] == 0x53 && L >= 7 && b[3] == 1) e->testpuls = b[4] == 0xAA ? b[5] | b[6] << 8 : 0;
        if (b[2] == 0x53 && L >= 5 && b[3] == 2) e->servooffset = b[4];
        if (b[2] == 0x54 && L >= 5) e->sollwert = b[3] | b[4] << 8;
        status_bytes(e, t, r);
        daten = 59;
        break;
    case 0x47: antwort_g(e, b[3], r); daten = 128; break;
    case 0x41: antwort_a(e, t, r); daten = 49; break;
    case 0x08: antwort_vect(e, t, r); daten = 21; break;
    case 0x9C:
    case 0x9E:
        for (int k = 0; k < 128; k++) r[3 + k] = e->P[(b[2] == 0x9C ? 255 : 127) - k];
        daten = 128;
        break;
    case 0x5A: memcpy(e->P, b + 3, L - 3 < 128 ? L - 3 : 128); break;
    case 0x58: memcpy(e->P + 128, b + 3, L - 3 < 96 ? L - 3 : 96); e->optionen = e->P[200]; break;
    case 0xDA:
    case 0xD8: r[3] = 1; daten = 1; break;
    case 0x4F:
    case 0x4B: memcpy(G.code_ein, b + 3, L - 3 < 128 ? L - 3 : 128); break;
    case 0x50:
    case 0x4C:
        memcpy(G.code_ein + 128, b + 3, L - 3 < 128 ? L - 3 : 128);
        codieren(e, b[2] == 0x50 ? 1 : -1);
        memcpy(r + 3, G.code_aus, 128);
        daten = 128;
        break;
    case 0x51:
    case 0x4D: memcpy(r + 3, G.code_aus + 128, 128); daten = 128; break;
    case 0x46:
        if (L == 5 && b[3] == 0xFF) { /* löschen: Antwort nach einer kurzen Pause */
            e->tr_anzahl = e->tr_anfang = e->lese_pos = e->lese_ende = 0;
            e->letzter_satz = t + LOESCHDAUER; /* nach dem Löschen wird weiter aufgezeichnet */
            memcpy(G.wartend, rahmen(r, 0x46, 0), 4);
            G.wartend_len = 4;
            G.wartend_zeit = jetzt() + LOESCHDAUER;
            return;
        }
        if (b[3] == 0) { antwort_trace_kopf(e, r); daten = 24; }
        else if (b[3] == 1) daten = antwort_trace_saetze(e, r);
        break;
    case 0xEE:
        if (!G.mux) { senden(rahmen(r, 0, 0)); return; }
        if (b[3] != 7) G.zone = b[3];
        break;
    case 0x42:
        if (L == 3 && memcmp(e->passwort, "\0\0\0\0\0\0\0\0", 8)) e->gesperrt = 1;
        if (L == 4 && b[3]) G.boot = 1;
        if (L == 11 || L == 19) {
            int richtig = !memcmp(b + 3, e->passwort, 8);
            if (richtig) e->gesperrt = 0;
            if (richtig && L == 19) memcpy(e->passwort, b + 11, 8);
            r[3] = richtig ? 0xFF : 0;
            daten = 1;
        }
        break;
    case 0x52: G.boot = 0; e->testpuls = 0; break;
    case 0x4A: memcpy(r + 3, b + 3, L - 3); daten = L - 3; break;
    default: senden(rahmen(r, 0, 0)); return;
    }
    senden(rahmen(r, b[2], daten));
}

/* ---- D2XX-Funktionen ---- */
static int gueltig(int h) { return G.offen && h == G.handle; }

int FT_ListDevices(int *anzahl, char *arg, int flags)
{
    (void)arg; (void)flags;
    pthread_mutex_lock(&mtx);
    einstecken();
    if (anzahl) *anzahl = G.geraete;
    pthread_mutex_unlock(&mtx);
    return FT_OK;
}

int FT_OpenEx(const char *beschreibung, int flags, int *handle)
{
    int st = FT_DEVICE_NOT_FOUND;
    (void)flags;
    pthread_mutex_lock(&mtx);
    bereit();
    if (G.geraete && beschreibung && !strcmp(beschreibung, "SinusLeistungsSteller")) {
        G.handle = G.naechster_handle;
        G.naechster_handle = G.naechster_handle % 250 + 1;
        G.offen = 1;
        G.qlen = G.wartend_len = 0;
        if (handle) *handle = G.handle;
        st = FT_OK;
    }
    pthread_mutex_unlock(&mtx);
    return st;
}

int FT_Close(int h)
{
    int st = FT_INVALID_HANDLE;
    pthread_mutex_lock(&mtx);
    if (gueltig(h)) { G.offen = 0; st = FT_OK; }
    pthread_mutex_unlock(&mtx);
    return st;
}

int FT_Write(int h, const unsigned char *puffer, int anzahl, int *geschrieben)
{
    int st = FT_INVALID_HANDLE;
    pthread_mutex_lock(&mtx);
    if (geschrieben) *geschrieben = 0;
    if (gueltig(h)) {
        if (puffer && anzahl > 0) anfrage(puffer, anzahl);
        if (geschrieben) *geschrieben = anzahl;
        st = FT_OK;
    }
    pthread_mutex_unlock(&mtx);
    return st;
}

int FT_Read(int h, unsigned char *puffer, int anzahl, int *gelesen)
{
    int got = 0;
    double start = jetzt(), fortschritt = start;
    if (gelesen) *gelesen = 0;
    for (;;) {
        double t = jetzt();
        int warten;
        pthread_mutex_lock(&mtx);
        if (!gueltig(h)) { pthread_mutex_unlock(&mtx); return FT_INVALID_HANDLE; }
        if (G.wartend_len && t >= G.wartend_zeit && G.qlen + G.wartend_len <= QMAX) {
            memcpy(G.q + G.qlen, G.wartend, G.wartend_len);
            G.qlen += G.wartend_len;
            G.wartend_len = 0;
        }
        if (G.qlen > 0 && got < anzahl) {
            int k = G.qlen < anzahl - got ? G.qlen : anzahl - got;
            memcpy(puffer + got, G.q, k);
            memmove(G.q, G.q + k, G.qlen - k);
            G.qlen -= k;
            got += k;
            fortschritt = t;
        }
        /* leer: kurz warten (20 ms), außer eine Antwort ist noch fällig */
        warten = got < anzahl && (t - start) * 1000 < G.lese_timeout &&
                 (G.wartend_len || (t - fortschritt) < 0.02);
        pthread_mutex_unlock(&mtx);
        if (!warten) break;
        usleep(1000);
    }
    if (gelesen) *gelesen = got;
    return FT_OK;
}

static int einstellen(int h)
{
    int st;
    pthread_mutex_lock(&mtx);
    st = gueltig(h) ? FT_OK : FT_INVALID_HANDLE;
    pthread_mutex_unlock(&mtx);
    return st;
}

static int leeren(int h)
{
    int st;
    pthread_mutex_lock(&mtx);
    st = gueltig(h) ? FT_OK : FT_INVALID_HANDLE;
    if (st == FT_OK) G.qlen = G.wartend_len = 0;
    pthread_mutex_unlock(&mtx);
    return st;
}

int FT_SetTimeouts(int h, int lesen, int schreiben)
{
    int st;
    (void)schreiben;
    pthread_mutex_lock(&mtx);
    st = gueltig(h) ? FT_OK : FT_INVALID_HANDLE;
    if (st == FT_OK) G.lese_timeout = lesen;
    pthread_mutex_unlock(&mtx);
    return st;
}

int FT_SetBaudRate(int h, int baud) { (void)baud; return einstellen(h); }
int FT_SetDataCharacteristics(int h, unsigned char wort, unsigned char stop, unsigned char paritaet)
{
    (void)wort; (void)stop; (void)paritaet;
    return einstellen(h);
}
int FT_SetFlowControl(int h, int fluss, unsigned char xon, unsigned char xoff)
{
    (void)fluss; (void)xon; (void)xoff;
    return einstellen(h);
}
int FT_SetLatencyTimer(int h, unsigned char ms) { (void)ms; return einstellen(h); }
int FT_ResetDevice(int h) { return leeren(h); }
int FT_Purge(int h, int maske) { (void)maske; return leeren(h); }
