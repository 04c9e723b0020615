
/*
 * Lists course element kinds numbered 0 to 17, followed by three members with explicit values 200
 * to 202, kept apart from the sequential range.
 */
namespace Obterex.Impex
{
    public enum OcadCourseElements
    {
        Unknown,
        Start,
        Control,
        MarkedRoute,
        CrossingPoint,
        PassageThrough,
        MapChange,
        Finish,
        LegVariationStart,
        LegVariationBranch,
        LegVariationEnd,
        RelayVariationStart,
        RelayVariationBranch,
        RelayVariationEnd,
        CourseName,
        StartNumber,
        TextBlockDesc,
        OtherObject,

        ControlNumber = 200,
        VariationBackToBegin = 201,
        LineToEnd = 202,
    }

}
