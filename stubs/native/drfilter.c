/* Replacement for the native colour library drfilter.dll that MatteCutter's GradientDialog
   declares: RGB to HSV and back, every value from 0 to 1 (hue too).
   Built by the MatteCutter project into libdrfilter.so, which its .config maps the name to. */

void RGB_To_HSV(float r, float g, float b, float *h, float *s, float *v)
{
    float max = r > g ? (r > b ? r : b) : (g > b ? g : b);
    float min = r < g ? (r < b ? r : b) : (g < b ? g : b);
    float d = max - min, hue = 0;
    if (d > 0) {
        if (max == r) hue = (g - b) / d;
        else if (max == g) hue = 2 + (b - r) / d;
        else hue = 4 + (r - g) / d;
        hue /= 6;
        if (hue < 0) hue += 1;
    }
    *h = hue;
    *s = max > 0 ? d / max : 0;
    *v = max;
}

void HSV_To_RGB(float *r, float *g, float *b, float h, float s, float v)
{
    float f, p, q, t;
    int i;
    h = (h - (int)h) * 6;                /* hue wraps round the circle */
    if (h < 0) h += 6;
    i = (int)h;
    f = h - i;
    p = v * (1 - s); q = v * (1 - s * f); t = v * (1 - s * (1 - f));
    switch (i % 6) {
    case 0: *r = v; *g = t; *b = p; break;
    case 1: *r = q; *g = v; *b = p; break;
    case 2: *r = p; *g = v; *b = t; break;
    case 3: *r = p; *g = q; *b = v; break;
    case 4: *r = t; *g = p; *b = v; break;
    default: *r = v; *g = p; *b = q; break;
    }
}
