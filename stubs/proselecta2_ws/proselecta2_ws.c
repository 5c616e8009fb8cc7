/*
 * Stand-in for the fan-selection service and its client library proselecta2_ws.dll.
 * It computes in the library itself, so no service program runs. Fans are a plain estimate from
 * a reference curve per series scaled by the fan laws; belt drives from standard flat-belt
 * pulleys and widths. Not a maker's catalogue.
 * Replies are lines ending in LF, each "NAME;value;NAME;value...", numbers written with '.'.
 */
#define _GNU_SOURCE
#include <locale.h>
#include <math.h>
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

static char *last;
static size_t lastLen, lastCap;
static locale_t cLocale, callerLocale;

static locale_t plainLocale(void)
{
    if (!cLocale) cLocale = newlocale(LC_ALL_MASK, "C", (locale_t)0);
    return cLocale;
}

/* Appends to the reply being built, in the C locale so numbers take a '.'. */
static void put(const char *fmt, ...)
{
    va_list ap;
    int n;
    va_start(ap, fmt);
    n = vsnprintf(NULL, 0, fmt, ap);
    va_end(ap);
    if (lastLen + n + 1 > lastCap) {
        lastCap = (lastLen + n + 1) * 2;
        last = realloc(last, lastCap);
    }
    va_start(ap, fmt);
    vsnprintf(last + lastLen, n + 1, fmt, ap);
    va_end(ap);
    lastLen += n;
}

/* Reads a number written with '.' or ',' as decimal separator. */
static double number(const char *s)
{
    char buf[64];
    size_t i;
    snprintf(buf, sizeof buf, "%s", s ? s : "");
    for (i = 0; buf[i]; i++)
        if (buf[i] == ',') buf[i] = '.';
    return strtod_l(buf, NULL, plainLocale());
}

/* Copies at most len characters of the last reply. A shorter reply is terminated; a full one is
   not, since the runtime hands the caller's whole pre-sized string back and a NUL would stay in it. */
static int copyReply(char *erg, int len)
{
    int n = (int)lastLen < len ? (int)lastLen : len;
    if (erg != NULL && n >= 0) {
        memcpy(erg, last ? last : "", n);
        if (n < len) erg[n] = 0;
    }
    return (int)lastLen;
}

static void begin(void)
{
    callerLocale = uselocale(plainLocale());
    lastLen = 0;
    put("");
}

static int finish(char *erg, int len)
{
    uselocale(callerLocale);
    return copyReply(erg, len);
}

int IsWebserviceRunning(void) { return 1; }

/* The stand-in always works from its curve formulas; the setting changes nothing. */
int SetWebserviceCalculatePolynomials(int64_t value)
{
    (void)value;
    return 1;
}

int GetWebserviceLastResult(char *erg, int len) { return copyReply(erg, len); }

/* Series: name, reference curve (pressure coefficient at zero flow, flow coefficient at zero
   pressure, best efficiency and its flow coefficient), tip speed of the first execution (m/s),
   outlet area per D^2 (0: no scroll), specific sound power, mass factor. */
typedef struct {
    const char *name;
    double psi0, phiMax, etaMax, phiOpt, tipSpeed, outlet, soundPower, mass;
} Series;

static const Series series[] = {
    {"ADH 00", 2.6, 0.90, 0.62, 0.55, 20, 0.6, 44, 0.7},
    {"RDH 00", 1.1, 0.35, 0.80, 0.22, 35, 0.6, 38, 1.0},
    {"RLM 50", 1.0, 0.30, 0.72, 0.19, 60, 0.0, 40, 0.8},
};
static const double sizes[] = {200, 250, 315, 355, 400, 450, 500, 560, 630, 710, 800, 900, 1000};
/* Executions raise the allowed tip speed: E0 to E6 on the first pass, L, T, K, K1 on the second. */
static const char *executions[] = {"E0", "E2", "E4", "E6", "L", "T", "K", "K1", ""};
static const double executionFactor[] = {1.0, 1.25, 1.5, 1.75, 0.9, 1.15, 1.4, 1.65, 1.0};

/* Motors: IEC ratings, 4-pole (codes 101-120) and 2-pole (201-220); the same for inverter duty
   (1001-1020 and 1101-1120). */
static const double ratings[] = {0.37, 0.55, 0.75, 1.1, 1.5, 2.2, 3, 4, 5.5, 7.5, 11, 15, 18.5, 22, 30, 37, 45, 55, 75, 90};
static const char *frames4[] = {"71", "80", "80", "90S", "90L", "100L", "100L", "112M", "132S", "132M",
                                "160M", "160L", "180M", "180L", "200L", "225S", "225M", "250M", "280S", "280M"};
static const char *frames2[] = {"71", "71", "80", "80", "90S", "90L", "100L", "112M", "132S", "132S",
                                "160M", "160M", "160L", "180M", "200L", "200L", "225M", "250M", "280S", "280M"};
static const int motorBases[] = {100, 200, 1000, 1100};
static const int motorPoles[] = {4, 2, 4, 2};

/* Octave bands 63 Hz to 8 kHz relative to the total sound power, and the A-weighting. */
static const double bandShape[] = {-5, -6, -7, -9, -12, -16, -21, -27};
static const double aWeight[] = {-26.2, -16.1, -8.6, -3.2, 0, 1.2, 1.0, -1.1};

static const double standardShafts[] = {20, 25, 30, 35, 40, 45, 50, 55, 60, 70, 80, 90, 100};

int Blackbox(char *erg, int len, const char *drive, const char *seriesName, const char *execution,
             const char *atex, const char *smoke, const char *temp, const char *tempUnit, const char *volume,
             const char *volumeUnit, const char *totalPressure, const char *staticPressure, const char *pressureUnit,
             const char *installation, const char *density, const char *densityUnit, const char *motorMin,
             const char *motorMax, const char *searchMin, const char *searchMax, const char *speedReserve,
             const char *lossFactor, const char *filterEta, const char *filterC2, const char *filterWidth,
             const char *widthUnit, const char *filterHeight, const char *heightUnit, const char *supply,
             const char *accessories, const char *allAccessories, const char *version, const char *language)
{
    const Series *s = NULL;
    double q = number(volume) / 3600, p = number(staticPressure), rho = number(density);
    int minCode = (int)number(motorMin), maxCode = (int)number(motorMax);
    int belt = strcmp(drive, "RIEMEN") == 0, phases = 3, voltage = 400, frequency = 50;
    double factor = 0;
    size_t i, k;
    (void)totalPressure;
    (void)searchMin; (void)searchMax; (void)speedReserve; (void)lossFactor; (void)filterEta; (void)filterC2;
    (void)filterWidth; (void)widthUnit; (void)filterHeight; (void)heightUnit; (void)accessories;
    (void)allAccessories; (void)version; (void)language;

    begin();
    sscanf(supply, "%d-%d-%d", &phases, &voltage, &frequency);
    for (i = 0; i < sizeof series / sizeof *series; i++)
        if (strcmp(series[i].name, seriesName) == 0) s = &series[i];
    for (i = 0; i < sizeof executions / sizeof *executions; i++)
        if (strcmp(executions[i], execution) == 0) factor = executionFactor[i];
    if (s == NULL || factor == 0 || q <= 0 || p <= 0 || rho <= 0) return finish(erg, len);

    for (i = 0; i < sizeof sizes / sizeof *sizes; i++) {
        double d = sizes[i] / 1000, area = M_PI / 4 * d * d;
        double outletVelocity = s->outlet > 0 ? q / (s->outlet * d * d) : 0;
        double dynamic = rho / 2 * outletVelocity * outletVelocity, pt = p + dynamic;
        /* Duty point on psi = psi0 (1 - (phi / phiMax)^2), solved for the tip speed. */
        double u = sqrt(2 * pt / rho / s->psi0 + pow(q / area / s->phiMax, 2));
        double phi = q / area / u, psi = 2 * pt / (rho * u * u);
        double eta = s->etaMax * (1 - 0.6 * pow(phi / s->phiOpt - 1, 2));
        double speed = 60 * u / (M_PI * d), power = q * pt / eta / 1000;
        double uMax = s->tipSpeed * factor, speedMax = 60 * uMax / (M_PI * d);
        double psiOpt = s->psi0 * (1 - pow(s->phiOpt / s->phiMax, 2));
        double powerMax = s->phiOpt * area * uMax * psiOpt * rho / 2 * uMax * uMax / s->etaMax / 1000;
        double torque = powerMax * 1000 / (2 * M_PI * speedMax / 60), shaft = 0;
        double fanMass = 50 * s->mass * pow(d / 0.5, 2.5), sound = s->soundPower + 10 * log10(q) + 20 * log10(pt);
        double rating, motorSpeed = 0, motorEta, cosPhi, motorMass;
        int motor = -1, motorBase = 0, poles = 0;

        if (phi < 0.3 * s->phiMax || eta < 0.2) continue;
        if (speed > speedMax || power > powerMax) continue;
        /* The smallest rating covering the shaft power with a margin, within the code range; a
           direct drive must also reach the fan speed at 1.2 times the mains frequency. */
        for (k = 0; k < sizeof ratings / sizeof *ratings && motor < 0; k++) {
            size_t b;
            for (b = 0; b < 4 && motor < 0; b++) {
                int code = motorBases[b] + (int)k + 1;
                double rpm = round(120.0 * frequency / motorPoles[b] * (1 - 0.06 / sqrt(ratings[k])));
                if (code < minCode || code > maxCode || ratings[k] < power * (belt ? 1.15 : 1.05)) continue;
                if (!belt && rpm * 1.2 < speed) continue;
                motor = (int)k;
                motorBase = motorBases[b];
                poles = motorPoles[b];
                motorSpeed = rpm;
            }
        }
        if (motor < 0) continue;
        /* Shaft for the torque at the maximum power, 25 MPa with a factor 2 for bending. */
        for (k = 0; k < sizeof standardShafts / sizeof *standardShafts && !shaft; k++)
            if (standardShafts[k] >= cbrt(16 * torque * 2 / (M_PI * 25e6)) * 1000) shaft = standardShafts[k];
        if (!shaft) continue;
        rating = ratings[motor];
        motorEta = 0.97 - 0.12 / pow(rating, 0.3);
        cosPhi = 0.88 - 0.12 / pow(rating, 0.4);
        motorMass = 10 * pow(rating, 0.8) + 5;

        {
            /* Octave bands from the unweighted sound power, A-weighted to LWA. */
            double band[8], lwa = 0, pEl = power * (belt ? 1.05 : 1.03) / motorEta;
            double torqueMotor = rating * 1000 / (2 * M_PI * motorSpeed / 60), inertia = 0.4 * 0.35 * fanMass * d * d / 4;
            double inertiaAtMotor = inertia * pow(speed / motorSpeed, 2);
            double startTime = inertiaAtMotor * 2 * M_PI * motorSpeed / 60 / (2.2 * torqueMotor - power * 1000 / (2 * M_PI * motorSpeed / 60) / 3);
            for (k = 0; k < 8; k++) {
                band[k] = sound + bandShape[k];
                lwa += pow(10, (band[k] + aWeight[k]) / 10);
            }
            lwa = 10 * log10(lwa);
            put("BAUREIHE;%s;BAUGROESSE;%.0f;AUSFUEHRUNG;%s;ANTRIEBSART;%s;TYPENSCHLUESSEL;%s-%04.0f-%s-%d;ATEX;%s;",
                s->name, sizes[i], execution[0] ? execution : "-", drive, s->name, sizes[i], execution[0] ? execution : "D",
                motorBase + motor + 1, atex);
            put("ENTRAUCHER;%s;EINBAUART;%s;T;%s;T_EINHEIT;%s;RHO;%.3f;RHO_EINHEIT;%s;V;%.1f;V_EINHEIT;%s;V_M3S;%.4f;",
                smoke, installation, temp, tempUnit, rho, densityUnit, q * 3600, volumeUnit, q);
            put("DPFA;%.1f;DPD;%.1f;DPT;%.1f;P_EINHEIT;%s;DREHZAHL;%.0f;NV_MAX;%.0f;DREHZAHLRESERVE;%.1f;",
                p, dynamic, pt, pressureUnit, speed, floor(speedMax), (floor(speedMax) / speed - 1) * 100);
            put("V_NVMAX;%.0f;DPT_NVMAX;%.0f;U2;%.2f;C1;%.2f;C2;%.2f;D_LAUFRAD;%.0f;PHI;%.4f;PSI;%.4f;LAMBDA;%.4f;",
                q * 3600 * floor(speedMax) / speed, pt * pow(floor(speedMax) / speed, 2), u,
                q / (s->outlet > 0 ? 2 * M_PI / 4 * pow(0.75 * d, 2) : M_PI / 4 * pow(0.7 * d, 2)), outletVelocity,
                sizes[i], phi, psi, phi * psi / eta);
            put("ETA_T;%.2f;ETA_S;%.2f;P_LUFT;%.3f;PW;%.3f;MAX_PW;%.3f;LEISTUNGSRESERVE;%.1f;V_MIN;%.0f;V_MAX;%.0f;",
                eta * 100, eta * p / pt * 100, q * pt / 1000, power, powerMax, (powerMax / power - 1) * 100,
                0.3 * s->phiMax * area * u * 3600, s->phiMax * area * u * 3600);
            put("LW_63;%.1f;LW_125;%.1f;LW_250;%.1f;LW_500;%.1f;LW_1000;%.1f;LW_2000;%.1f;LW_4000;%.1f;LW_8000;%.1f;",
                band[0], band[1], band[2], band[3], band[4], band[5], band[6], band[7]);
            put("LWA_SAUG;%.1f;LWA_DRUCK;%.1f;LPA_1M;%.1f;D_WELLE;%.0f;FQMAX;%.0f;MASSE_VENTI;%.1f;TRAEGHEITSMOMENT;%.4f;",
                lwa, lwa + 2, lwa - 11, shaft, 6 * shaft * shaft, fanMass, inertia);
            put("BREITE;%.0f;HOEHE;%.0f;LAENGE;%.0f;MOTORNUMMER;%d;BAUGROESSE;%s;POLZAHL;%d;NENNLEISTUNG;%.2f;",
                sizes[i] * (s->outlet > 0 ? 1.05 : 1.6), sizes[i] * (s->outlet > 0 ? 1.55 : 1.6),
                sizes[i] * (s->outlet > 0 ? 1.35 : 0.7), motorBase + motor + 1, poles == 4 ? frames4[motor] : frames2[motor],
                poles, rating);
            put("NENNDREHZAHL;%.0f;NENNMOMENT;%.1f;PHASEN;%d;SPANNUNG;%d;FREQUENZ;%d;NENNSTROM;%.2f;COS_PHI;%.3f;",
                motorSpeed, torqueMotor, phases, voltage, frequency,
                rating * 1000 / (sqrt(phases) * voltage * cosPhi * motorEta), cosPhi);
            put("ETA_MOTOR;%.2f;MOTORAUSLASTUNG;%.1f;ANLAUFZEIT;%.2f;P_EL;%.3f;SFP;%.0f;ETA_SYSTEM;%.2f;MASSE_MOTOR;%.1f;GESAMTMASSE;%.1f\n",
                motorEta * 100, power / rating * 100, startTime, pEl, pEl * 1000 / q, q * pt / 1000 / pEl * 100,
                motorMass, fanMass + motorMass);
        }
    }
    return finish(erg, len);
}

/* Pulleys (R20 standard diameters, mm) and flat belt widths (mm). A flat belt carries 12 N per mm
   of width, less where it bends round a small pulley or wraps less of it; the shaft load is 2.5
   times the pull. */
static const double pulleys[] = {80, 90, 100, 112, 125, 140, 160, 180, 200, 224, 250, 280, 315, 355,
                                 400, 450, 500, 560, 630, 710, 800, 900, 1000};
static const double widths[] = {20, 30, 40, 50, 60, 80, 100, 120, 150, 200};

int Flachriementrieb(char *erg, int len, const char *aMin, const char *aV, const char *bV, const char *cDynV,
                     const char *cV, const char *c2Soll, const char *dMMax, const char *dlV, const char *dwV,
                     const char *tolerance, const char *expP, const char *fpMin, const char *fqMax, const char *grV,
                     const char *gwV, const char *l10hMin, const char *lrAnord, const char *minAntr, const char *nVZul,
                     const char *nV, const char *nMot, const char *pWZul, const char *pW, const char *pMot,
                     const char *welld, const char *version)
{
    double centreMin = number(aMin), motorPulleyMax = number(dMMax), fanShaft = number(dwV);
    double tol = number(tolerance) / 100, serviceMin = number(fpMin), loadMax = number(fqMax);
    double fanSpeedMax = number(nVZul), fanSpeed = number(nV), motorSpeed = number(nMot);
    double shaftPower = number(pW), motorPower = number(pMot);
    size_t m, f, w;
    (void)aV; (void)bV; (void)cDynV; (void)cV; (void)c2Soll; (void)dlV; (void)expP; (void)grV; (void)gwV;
    (void)l10hMin; (void)lrAnord; (void)minAntr; (void)pWZul; (void)welld; (void)version;

    begin();
    if (fanSpeed <= 0 || motorSpeed <= 0 || shaftPower <= 0) return finish(erg, len);
    for (m = 0; m < sizeof pulleys / sizeof *pulleys && pulleys[m] <= motorPulleyMax; m++) {
        for (f = 0; f < sizeof pulleys / sizeof *pulleys; f++) {
            double dm = pulleys[m], dv = pulleys[f];
            double reached = motorSpeed * dm / dv * 0.99; /* 1 % slip */
            double beltSpeed = M_PI * dm / 1000 * motorSpeed / 60;
            double centre = fmax(centreMin, dm + dv);
            double beltLength = 2 * centre + M_PI / 2 * (dm + dv) + (dv - dm) * (dv - dm) / (4 * centre);
            double pull = shaftPower * 1000 / beltSpeed;
            double wrap = 180 - 57.3 * (fmax(dm, dv) - fmin(dm, dv)) / centre; /* on the small pulley */
            if (dv < 4 * fanShaft || fabs(reached - fanSpeed) > tol * fanSpeed || reached > fanSpeedMax) continue;
            if (beltSpeed > 50) continue;
            for (w = 0; w < sizeof widths / sizeof *widths; w++) {
                double capacity = 12 * widths[w] * (1 - 40 / fmin(dm, dv)) * (1 - 0.003 * (180 - wrap)) * beltSpeed / 1000;
                if (capacity < shaftPower * serviceMin || 2.5 * pull > loadMax) continue;
                put("RIEMEN;FB %.0f;B;%.0f;D_M;%.0f;D_V;%.0f;I;%.3f;N_V_IST;%.0f;ABW;%.2f;V_R;%.2f;A;%.0f;L_R;%.0f;",
                    widths[w], widths[w], dm, dv, dv / dm, reached, (reached - fanSpeed) / fanSpeed * 100, beltSpeed,
                    centre, beltLength);
                put("BETA;%.1f;F_B;%.2f;P_R;%.2f;FP;%.2f;FP_MOT;%.2f;FQ;%.0f;FQMAX;%.0f;ETA_R;%.1f\n",
                    wrap, 2 * beltSpeed / (beltLength / 1000), capacity, capacity / shaftPower, capacity / motorPower,
                    2.5 * pull, loadMax, 98 - 40 / fmin(dm, dv));
                break;
            }
        }
    }
    return finish(erg, len);
}
