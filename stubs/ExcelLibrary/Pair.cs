// Stand-in for QiHe.CodeLib.Pair, the key/value pair that ExcelLibrary's cell collection yields.
namespace QiHe.CodeLib
{
    public class Pair<TLeft, TRight>
    {
        public TLeft Left;
        public TRight Right;

        public Pair(TLeft left, TRight right)
        {
            Left = left;
            Right = right;
        }
    }
}
