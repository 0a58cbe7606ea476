// Example of the library: one deck alternative's inputs in the library's controls, set up the way
// a calling program does. "--pdf <file>" writes the alternatives report instead of showing the form.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using BYOBServiceInputSets;
using BYOBServiceInputsSets;

static class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        const bool metric = true, percent = true;
        var panel = new FlowLayoutPanel { Dock = DockStyle.Fill, AutoScroll = true };
        var form = new Form { Text = "BYOBService library example", Bounds = Screen.PrimaryScreen.WorkingArea };
        form.Controls.Add(panel);

        // Member: a 200 mm deck, 50 mm cover, 20 years, in Des Moines (a weather file, with the
        // path as CitySelector builds it).
        var member = new MemberDescription();
        var desc = new MemberDescript();
        desc.assign_mesh(new OneDMesh(2, 200, 0));
        desc.assign_cover(50);
        desc.assign_Analysis(20);
        desc.assign_Location("Iowa, Des Moines", Application.StartupPath + "\\Weather Files\\Iowa, Des Moines.dat");
        member.load_cities();
        member.load_description(desc, metric);

        // Mix: w/cm 0.40 with 20 % fly ash and 5 % silica fume; the defaults hold the SCM limits.
        var wcm = new CementitiousMaterial(0.40, new SCM(0, 0.871, 0.181, 0.2, 1, "w/cm"));
        SCM ash = new SCM(1, 0, 1, 0.4, 50, "Fly Ash"), slag = new SCM(1, 0, 1, 0.4, 70, "Slag"), fume = new SCM(0, 1, 6.06, 0, 1, "Silica Fume");
        var limits = new ConcreteMix(0, 0, 28, 0, 23, wcm, new List<CementitiousMaterial> { new CementitiousMaterial(50, ash), new CementitiousMaterial(70, slag), new CementitiousMaterial(15, fume) }, false, false);
        var mix = new ConcreteMix(0, 0, 28, 0, 23, wcm, new List<CementitiousMaterial> { new CementitiousMaterial(20, ash), new CementitiousMaterial(0, slag), new CementitiousMaterial(5, fume) }, false, false);
        var steels = new List<Reinforcement> { new Reinforcement(0.05, 6, "Black Steel"), new Reinforcement(0.5, 20, "Stainless Steel") };
        var inhibitors = new List<CorrosionInhibitor> { new CorrosionInhibitor("None", 1, 1, 1), new CorrosionInhibitor("Calcium Nitrite", 2, 1, 1) };
        var concrete = new Concrete();
        concrete.load_SCMdefaults(limits);
        concrete.load_conc(mix, steels[0], steels, inhibitors[0], inhibitors, metric, percent, "m²/s", "%");

        // Exposure: the classes of the chosen city first, so that load_chloride can pick its class
        // (Urban Road) among them by name; no barrier.
        var barriers = new List<Barrier> { new Barrier("None", 0, 0, 1000000), new Barrier("Membrane", 20, 10, 20) };
        var chlorideLoading = new Chloride_Loading();
        chlorideLoading.load_defaultBarrier_Types(barriers);
        chlorideLoading.load_defaultClClasses(chlorideLoading.get_ClOptionsforCity(member.descript.projectLocation), "Urban Road");
        chlorideLoading.load_chloride(0, "%", new chloride("Urban Road", 0.6, 0.08, 28, 0, barriers[0], false, false), desc.analysisperiod, metric, percent);

        var weather = new Weather();
        weather.load_weather(12, member.descript.weatherpath, null, "°C", metric, false);

        // Deck analysis and its animation. OneD_Diffusion puts the surface at node 0 and the
        // animation at the last node, so the node order is reversed for it.
        var deck = new BridgeDeck(new ProjectDescription("Alternative 1", "Deck with fly ash and silica fume", "Example", DateTime.Today),
            concrete.Steel, concrete.concmix, concrete.Inhibitor, member.descript, 0, weather.expose, chlorideLoading.chlor);
        deck.assign_concentration(new OneD_Diffusion(deck).calcDiffusion());
        deck.assign_steel_Cl(new steelConc().concatsteel1D(deck.Concentration, deck.description.cover, deck.description.meshme.spacing, deck.description.meshme.nodedepth, deck.Steel.ChlorideThreshold));
        deck.assign_time_to_corrosion_initiation(new steelConc().calctimetostartofcorrosion(deck.ClConcAtSteel, deck.Steel.ChlorideThreshold, deck.description.PointsPerYear));
        int rows = deck.Concentration.GetLength(0), nodes = deck.Concentration.GetLength(2);
        var frames = new double[rows, 1, nodes];
        var depthx = new double[1, 1, 1, nodes];
        for (int i = 0; i < nodes; i++)
        {
            depthx[0, 0, 0, i] = deck.description.meshme.deltax[0][0][0][nodes - 1 - i];
            for (int t = 0; t < rows; t++) frames[t, 0, i] = deck.Concentration[t, 0, nodes - 1 - i];
        }
        var animation = new Animation_Control();
        animation.updateAnimation("% Conc.", metric, percent, 0, frames, depthx, deck.description.cover, deck.description.analysisperiod, deck.timetocorrosioninitiation, deck.chlor.ClClass.Csmax);

        if (args.Length == 2 && args[0] == "--pdf")
        {
            var list = new BridgeDeckList(new List<BridgeDeck> { deck }, deck.Proj, new Units(metric, percent));
            bool ok = new pdfreport().Chap0501(list, new List<Bitmap> { weather.GetChartImage() }, new List<Bitmap> { chlorideLoading.GetChartImage() }, args[1]);
            Console.WriteLine(ok ? "PDF written: " + args[1] : "PDF failed");
            return;
        }
        panel.Controls.AddRange(new Control[] { member, concrete, chlorideLoading, weather, animation });
        Application.Run(form);
    }
}
