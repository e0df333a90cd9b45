// The quote layouts the quote report Ge_23_10 binds its data to, by tipo_relatorio: 0 Fa_17_02, 1 Fa_17_10 (no
// values), 2 Fa_17_13 (in English), 3 Fa_17_14 (items with their ingredients), 4 Fa_17_17 (taxes per item), 5 Fa_17_20
// (secondary phones). Their .rpt files are not in the repository: each is the plain report class over the layout's
// name, whose data and parameters the Crystal stand-in (stubs/CrystalDecisions) shows or writes.
namespace financeiro
{
    public class Fa_17_02 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_02.rpt"; } set { } }
    }

    public class Fa_17_10 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_10.rpt"; } set { } }
    }

    public class Fa_17_13 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_13.rpt"; } set { } }
    }

    public class Fa_17_14 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_14.rpt"; } set { } }
    }

    public class Fa_17_17 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_17.rpt"; } set { } }
    }

    public class Fa_17_20 : CrystalDecisions.CrystalReports.Engine.ReportClass
    {
        public override string ResourceName { get { return "Fa_17_20.rpt"; } set { } }
    }
}
