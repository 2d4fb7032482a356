/*
 * Declares two COM enums whose explicit values are the integers passed across interop, so
 * declaration order does not matter.
 */
namespace QualaLin
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("53F3406E-16EF-4AA3-825D-08AB7BD67F80")]
    public enum TV_GAMMATYPE
    {
        TV_GAMMA_EXPONENTIAL = 2,
        TV_GAMMA_LINEAR = 1
    }

    [Guid("7C9BA556-E025-43E6-B9C2-96C3F76FA33B")]
    public enum TV_REFRESHMODE
    {
        TV_REFRESH_COPY = 3,
        TV_REFRESH_DISCARD = 1,
        TV_REFRESH_FLIP = 2
    }
}
