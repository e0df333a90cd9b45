// The order layouts the order print Fa_17_00 binds its data to (Fa_17_01 portrait, Fa_17_05 landscape, Fa_17_06
// two copies, Fa_17_22 one copy). Their .rpt files are not in the repository: each is the plain report class
// over the layout's name, whose data and parameters the Crystal stand-in (stubs/CrystalDecisions) shows or writes.
namespace financeiro
{
    public class Fa_17_01 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_01.rpt"; } set { } }
    }

    public class Fa_17_05 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_05.rpt"; } set { } }
    }

    public class Fa_17_06 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_06.rpt"; } set { } }
    }

    public class Fa_17_22 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_22.rpt"; } set { } }
    }
}
