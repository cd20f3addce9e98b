/* Replacement for the native noise library drfilter2.dll that MatteCutter's Module1 declares:
   gradient (Perlin) noise of 1, 2 and 3 dimensions. Each function takes a pointer to the first
   of its float coordinates, the others following it, and returns a value in about -1..1.
   Built by the MatteCutter project into libdrfilter2.so, which its .config maps the name to. */
#include <math.h>

static unsigned char perm[512];
static int ready;

static void setup(void)
{
    unsigned int seed = 12345, i, j;
    unsigned char t;
    for (i = 0; i < 256; i++)
        perm[i] = (unsigned char)i;
    for (i = 255; i > 0; i--) {          /* a seeded shuffle */
        seed = seed * 1103515245u + 12345u;
        j = (seed >> 16) % (i + 1);
        t = perm[i]; perm[i] = perm[j]; perm[j] = t;
    }
    for (i = 0; i < 256; i++)
        perm[256 + i] = perm[i];
    ready = 1;
}

static float fade(float t) { return t * t * t * (t * (t * 6 - 15) + 10); }
static float lerp(float t, float a, float b) { return a + t * (b - a); }

/* the gradient of a lattice point, chosen by its hash, dotted with the offset to it */
static float grad1(int h, float x) { return (h & 8 ? -1.0f : 1.0f) * (1 + (h & 7)) / 8.0f * x; }
static float grad2(int h, float x, float y)
{
    switch (h & 7) {
    case 0: return x + y;  case 1: return -x + y; case 2: return x - y;  case 3: return -x - y;
    case 4: return x;      case 5: return -x;     case 6: return y;      default: return -y;
    }
}
static float grad3(int h, float x, float y, float z)
{
    int k = h & 15;
    float u = k < 8 ? x : y, v = k < 4 ? y : (k == 12 || k == 14 ? x : z);
    return ((k & 1) ? -u : u) + ((k & 2) ? -v : v);
}

float noise1(float *v)
{
    float x = v[0], fx = floorf(x);
    int X = (int)fx & 255;
    if (!ready) setup();
    x -= fx;
    return 2.0f * lerp(fade(x), grad1(perm[X], x), grad1(perm[X + 1], x - 1));
}

float noise2(float *v)
{
    float x = v[0], y = v[1], fx = floorf(x), fy = floorf(y), u, w;
    int X = (int)fx & 255, Y = (int)fy & 255, a, b;
    if (!ready) setup();
    x -= fx; y -= fy;
    u = fade(x); w = fade(y);
    a = perm[X] + Y; b = perm[X + 1] + Y;
    return 0.7f * lerp(w, lerp(u, grad2(perm[a], x, y), grad2(perm[b], x - 1, y)),
                          lerp(u, grad2(perm[a + 1], x, y - 1), grad2(perm[b + 1], x - 1, y - 1)));
}

float noise3(float *v)
{
    float x = v[0], y = v[1], z = v[2], fx = floorf(x), fy = floorf(y), fz = floorf(z), u, w, s;
    int X = (int)fx & 255, Y = (int)fy & 255, Z = (int)fz & 255, a, aa, ab, b, ba, bb;
    if (!ready) setup();
    x -= fx; y -= fy; z -= fz;
    u = fade(x); w = fade(y); s = fade(z);
    a = perm[X] + Y; aa = perm[a] + Z; ab = perm[a + 1] + Z;
    b = perm[X + 1] + Y; ba = perm[b] + Z; bb = perm[b + 1] + Z;
    return lerp(s, lerp(w, lerp(u, grad3(perm[aa], x, y, z), grad3(perm[ba], x - 1, y, z)),
                           lerp(u, grad3(perm[ab], x, y - 1, z), grad3(perm[bb], x - 1, y - 1, z))),
                   lerp(w, lerp(u, grad3(perm[aa + 1], x, y, z - 1), grad3(perm[ba + 1], x - 1, y, z - 1)),
                           lerp(u, grad3(perm[ab + 1], x, y - 1, z - 1), grad3(perm[bb + 1], x - 1, y - 1, z - 1))));
}
