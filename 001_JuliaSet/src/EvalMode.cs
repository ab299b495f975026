/*
 * Two evaluation modes, named for double and complex arithmetic.
 */
namespace JuliaSet
{
    enum EvalMode
    {
        emDouble,
        emComplex
    };
}
