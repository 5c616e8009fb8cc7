/*
 * Stand-in for the heat-recovery exchanger selection library sirelib.dll.
 * A plain engineering estimate computed from the 50 input slots NorvotecClass writes: a built-in
 * range of cross-flow plate packs and rotary wheels, each rated by NTU, with the energy balance
 * of the two air flows. Not a maker's catalogue.
 */
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define SLOTS 50
#define MAX_MODELS 64
#define NAME_LEN 32
#define MU 1.8e-5   /* air viscosity, Pa s */
#define K_AIR 0.026 /* air conductivity, W/mK */
#define CP_AIR 1006.0

static double kept[MAX_MODELS][SLOTS];
static char names[MAX_MODELS][NAME_LEN];
static int count;

static const double plateSides[] = {300, 400, 500, 600, 700, 800, 900, 1000, 1200};
static const double platePitches[] = {2, 3, 4, 5};           /* mm */
static const double wheelDiameters[] = {600, 800, 1000, 1200, 1400, 1600, 1800, 2000, 2200, 2400};
static const double wheelChannels[] = {1.4, 1.8, 2.2};       /* channel height (mm) of pitch 1 to 3 */

static double density(double pressureBar, double temp) { return pressureBar * 1e5 / (287.05 * (temp + 273.15)); }

/* Saturation humidity (g/kg), with the saturation pressure (kPa) the caller's conversions use. */
static double saturation(double pressureBar, double temp)
{
    double pws = exp(16.826686 * temp / (228.73733 + temp) + 6.4075) / 1000;
    return 622 * pws / (pressureBar * 100 - pws);
}

static double enthalpy(double temp, double x) { return 1.006 * temp + x / 1000 * (2501 + 1.86 * temp); }

/* Cross-flow, both streams unmixed. */
static double crossFlowEfficiency(double ntu, double cr)
{
    if (cr <= 0) return 1 - exp(-ntu);
    return 1 - exp(pow(ntu, 0.22) / cr * (exp(-cr * pow(ntu, 0.78)) - 1));
}

/* Balanced-regenerator efficiency at full rotation, corrected for unequal flows. */
static double counterFlowEfficiency(double ntu, double cr)
{
    if (fabs(1 - cr) < 1e-6) return ntu / (1 + ntu);
    return (1 - exp(-ntu * (1 - cr))) / (1 - cr * exp(-ntu * (1 - cr)));
}

/*
 * Rates one model from its face area, flow length, channel hydraulic diameter and heat-transfer
 * area (m2) per stream; moisture efficiency relative to the heat efficiency. Fills the streams'
 * outlets, efficiency, pressure drops and capacity. Returns 0 when it passes the limits.
 */
static int rate(const double *in, double *out, double face, double flowLength, double dh, double area,
                int wheel, double rotation, double moisture)
{
    double mExh = in[1] * 1.29275 / 3600, mSup = in[5] * 1.29275 / 3600;
    double cExh = mExh * CP_AIR, cSup = mSup * CP_AIR;
    double cMin = fmin(cExh, cSup), cMax = fmax(cExh, cSup);
    double h = (wheel ? 3.5 : 7.5) * K_AIR / dh;  /* laminar Nu; plates corrugated */
    double ntu = h * area / 2 / cMin;  /* two equal films in series */
    double eps = (wheel ? counterFlowEfficiency(ntu, cMin / cMax) : crossFlowEfficiency(ntu, cMin / cMax)) * rotation;
    double q = eps * cMin * (in[3] - in[7]);  /* W, supply side sensible gain */
    double streams[2][3] = {{in[5], in[6], in[7]}, {in[1], in[2], in[3]}};
    int dpSlot[2] = {2, 9};
    int s;

    out[3] = in[7] + q / cSup;
    out[10] = in[3] - q / cExh;
    out[4] = in[8] + moisture * eps * cMin / cSup * (in[4] - in[8]);
    /* Exhaust cooled below its dew point leaves at saturation; the condensate drains. */
    out[11] = fmin(in[4] - mSup / mExh * (out[4] - in[8]), saturation(in[2], out[10]));
    out[5] = (out[3] - in[7]) / (in[3] - in[7]) * 100;
    out[15] = mSup * (enthalpy(out[3], out[4]) - enthalpy(in[7], in[8])) * 1000;
    for (s = 0; s < 2; s++) {
        double rho = density(streams[s][1], streams[s][2]);
        double v = streams[s][0] * 1.29275 / 3600 / rho / face;  /* face velocity */
        double vChannel = v / 0.85;
        double friction = (wheel ? 32 : 4 * 32) * MU * vChannel * flowLength / (dh * dh);
        out[dpSlot[s]] = friction + 1.5 * rho * vChannel * vChannel / 2;
    }
    if (in[17] > 0 && out[5] < in[17]) return 1;
    if (in[16] > 0 && (out[2] > in[16] || out[9] > in[16])) return 1;
    return 0;
}

static void keep(const double *out, const char *name)
{
    memcpy(kept[count], out, sizeof(double) * SLOTS);
    snprintf(names[count], NAME_LEN, "%s", name);
    count++;
}

static void selectPlates(const double *in)
{
    size_t i, j;
    double flow = fmax(in[1], in[5]) * 1.29275 / 3600 / density(in[6], in[7]);
    for (i = 0; i < sizeof plateSides / sizeof *plateSides; i++) {
        for (j = 0; j < sizeof platePitches / sizeof *platePitches; j++) {
            double out[SLOTS] = {0}, a = plateSides[i] / 1000, fp = platePitches[j] / 1000;
            /* Each stream has every other channel: the stack is as wide as 2.5 m/s on that half
               needs, in 100 mm steps. */
            double width = ceil(2 * flow / 2.5 / a * 10) / 10;
            double plates = width / fp;
            double diagonal = round(a * sqrt(2) * 1000);
            int bypass = in[36] != 0 || in[37] != 0;
            char name[NAME_LEN];
            if (in[32] > 0 && fabs(in[32] - platePitches[j]) > 0.01) continue;
            out[24] = diagonal;
            out[20] = diagonal + 100;
            if ((in[14] > 0 && out[24] > in[14]) || (in[15] > 0 && out[20] > in[15])) continue;
            if (rate(in, out, a * width / 2, a, 2 * fp, plates * a * a, 0, 1, 0)) continue;
            out[29] = bypass ? diagonal : 0;
            out[19] = plates * a * a * 0.00015 * 2700 * (in[33] == 1 ? 1.1 : 1)
                      + 4 * a * (width + 0.1) * 0.0015 * 2700 + (bypass ? diagonal / 1000 * width * 12 : 0);
            if (in[34] == 7) out[19] *= 1.03;
            out[21] = out[19] * (in[33] == 1 ? 14 : 11) * (in[34] == 7 ? 1.08 : 1) + (bypass ? 180 + 0.2 * diagonal : 0);
            snprintf(name, NAME_LEN, "PHE %.0f/%.0f %s%s", plateSides[i], platePitches[j], in[33] == 1 ? "EP" : "AL",
                     bypass ? " BP" : "");
            if (count < MAX_MODELS) keep(out, name);
        }
    }
}

static void selectWheels(const double *in)
{
    size_t i, j;
    int hygroscopic = in[10] == 17;
    double moisture = in[19] == 5 ? 0.9 : (in[19] == 6 || hygroscopic ? 0.7 : 0);
    const char *kind = in[19] == 5 ? "AD" : (in[19] == 6 ? "EN" : (in[19] == 1 ? "EP" : "AL"));
    for (i = 0; i < sizeof wheelDiameters / sizeof *wheelDiameters; i++) {
        double diameter = in[9] > 0 ? in[9] : wheelDiameters[i];
        if (in[9] > 0 && i > 0) break;
        for (j = 0; j < 3; j++) {
            double out[SLOTS] = {0}, d = diameter / 1000, depth = 0.2, dh = 1.2 * wheelChannels[j] / 1000;
            double face = (M_PI / 4 * d * d - 0.05) / 2 * 0.85;  /* each stream's half, less hub */
            double area = 4 * 0.85 / dh * M_PI / 4 * d * d * depth / 2;
            char name[NAME_LEN];
            if (in[11] > 0 && (int)in[11] != (int)j + 1) continue;
            if (face <= 0) continue;
            if (rate(in, out, face, depth, dh, area, 1, in[25] == 2 ? 1 : 0.93, moisture)) continue;
            out[25] = diameter;
            out[24] = diameter + 100;
            out[20] = 350;
            out[19] = M_PI / 4 * d * d * depth * 540 + 4 * (d + 0.1) * 0.35 * 0.002 * 7850 + 12 + (in[25] == 2 ? 3 : 0);
            out[21] = out[19] * 16 * (in[19] == 5 ? 1.5 : in[19] == 6 ? 1.3 : in[19] == 1 ? 1.1 : 1) + (in[25] == 2 ? 250 : 0);
            snprintf(name, NAME_LEN, "RHE %.0f/%d %s%s", diameter, (int)j + 1, kind, in[25] == 2 ? " VD" : "");
            if (count < MAX_MODELS) keep(out, name);
        }
    }
}

int SelectRec(double *inp)
{
    count = 0;
    if (inp[1] <= 0 || inp[5] <= 0 || inp[3] == inp[7]) return 0;
    if (inp[0] == 2) selectPlates(inp);
    else selectWheels(inp);
    return count;
}

int GetRecResults(short pos, double *out)
{
    if (pos < 1 || pos > count) return 0;
    memcpy(out, kept[pos - 1], sizeof(double) * SLOTS);
    return 1;
}

static const char *nameAt(int pos) { return pos >= 1 && pos <= count ? names[pos - 1] : "N.A."; }

/* The model's name as a UTF-16 string from malloc; the runtime frees it. */
uint16_t *RecModelInfoA(int pos, uint16_t *code)
{
    const char *name = nameAt(pos);
    size_t n = strlen(name), i;
    uint16_t *s = malloc((n + 1) * sizeof *s);
    (void)code;
    for (i = 0; i <= n; i++) s[i] = (unsigned char)name[i];
    return s;
}

/* Writes the name into the BSTR handed in, within its length, and sets its length prefix. */
int RecModelInfoB(int pos, uint16_t **code)
{
    const char *name = nameAt(pos);
    uint32_t *prefix;
    size_t n = strlen(name), i;
    if (code == NULL || *code == NULL) return 0;
    prefix = (uint32_t *)*code - 1;
    if (n > *prefix / 2) n = *prefix / 2;
    for (i = 0; i < n; i++) (*code)[i] = (unsigned char)name[i];
    (*code)[n] = 0;
    *prefix = (uint32_t)(n * 2);
    return (int)n;
}
