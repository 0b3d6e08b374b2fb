/* Stand-in for the add-in's licence library, which can't be had here. It always refuses: every
   check answers -1, "the 30-day trial is complete", and writes one line on stderr. */
#include <stdio.h>

int ValidateLicense(int first, int second)
{
    fprintf(stderr, "licence stand-in: check (%d, %d) refused, trial complete\n", first, second);
    return -1;
}
