/*
 * Declares a single-method contract for carrying out a TVEffect.
 */
namespace Obterex.TV
{
    public interface IEffects
    {
        void ExecEffect(TVEffect effect);
    }
}
