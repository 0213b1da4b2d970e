/* Stand-in for avb7.dll, the AVB file engine Avb.vb declares (TaxSystem). Only what Avb's own
   code calls is here: AVBroundstub, behind Avb.AVBround. It rounds the plain decimal text it is
   given (Avb.AVBstr never sends exponent notation) to Rby places, halves away from zero, on the
   digits themselves so no binary fraction creeps in, and returns the result as text. */
#include <string.h>

static char result[400];

const char *AVBroundstub(const char *num, short rby)
{
    char digits[400];
    int neg = 0, len = 0, point, keep, i;
    const char *p = num ? num : "";

    while (*p == ' ')
        p++;
    if (*p == '-' || *p == '+')
        neg = *p++ == '-';
    /* Digits without the point; point = number of digits before it. */
    digits[len++] = '0'; /* room for a carry */
    point = -1;
    for (; *p && len < (int)sizeof digits - 1; p++) {
        if (*p == '.' && point < 0)
            point = len - 1;
        else if (*p >= '0' && *p <= '9')
            digits[len++] = *p;
        else
            break;
    }
    if (point < 0)
        point = len - 1;
    if (rby < 0)
        rby = 0;
    keep = 1 + point + rby; /* digits kept, counting the carry slot */
    while (len < keep)
        digits[len++] = '0';
    if (len > keep && digits[keep] >= '5') {
        for (i = keep - 1; i >= 0; i--) {
            if (digits[i] == '9') {
                digits[i] = '0';
            } else {
                digits[i]++;
                break;
            }
        }
    }
    /* Write sign, whole part without leading zeros, then the places. */
    char *out = result;
    int start = 0;
    while (start < point && digits[start] == '0')
        start++;
    int zero = 1;
    for (i = start; i < keep; i++)
        if (digits[i] != '0')
            zero = 0;
    if (neg && !zero)
        *out++ = '-';
    for (i = start; i <= point; i++)
        *out++ = digits[i];
    if (rby > 0) {
        *out++ = '.';
        for (i = point + 1; i < keep; i++)
            *out++ = digits[i];
    }
    *out = 0;
    return result;
}
