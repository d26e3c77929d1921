/*
 * Connection-type flags, each a separate bit so they combine; no member uses 128.
 */
using System;

namespace QUASAREN
{
    [Flags]
    public enum TypeConnectBitMask
    {
        Cupper = 1,
        Bl = 2,
        Bn = 4,
        Sfp100 = 8,
        Sfp1G = 16,
        Sfp10G = 32,
        SfpNo = 64,
        SfpNoLink = 256,
        Unknown = 512
    }
}
