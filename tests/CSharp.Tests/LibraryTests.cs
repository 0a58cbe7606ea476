/*
 * Exercises the library's models and its Windows Forms controls against synthetic inputs written
 * by Data. The first use of any Data member runs its static constructor, which writes three
 * weather files whose daily means equal the month number, a Readme and a chloride table, so exact
 * expected temperatures and chloride values follow from that construction. ModelTests and
 * ControlTests run in the test process. StartupFolderTests instead relaunches this assembly under
 * mono from the output folder, where Main finds a job method by name and runs it. A failing job
 * ends that process with a non-zero exit code, which InChild turns into a failed assertion
 * carrying the child's standard error.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Windows.Forms.DataVisualization.Charting;
using BYOBServiceInputSets;
using BYOBServiceInputsSets;
using BYOBServiceLibrary;
using Xunit;

// Windows Forms controls are built on one thread at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// Weather files in the output folder's "Weather Files": every day's mean temperature is its
/// month number. Readme.txt lacks the marker line, so it is no weather file.
/// </summary>
static class Data
{
    public static readonly string Folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Weather Files");
    public static readonly string DesMoines = Path.Combine(Folder, "Iowa, Des Moines.dat");

    static Data()
    {
        // CreateDirectory does nothing when the folder exists; the files below are rewritten on
        // every run.
        Directory.CreateDirectory(Folder);
        // Ames and Houston are listed but never read by path here; Ames has no row in the chloride
        // table below, which ChlorideClasses relies on.
        foreach (var city in new[] { "Iowa, Des Moines", "Iowa, Ames", "Texas, Houston" }) Weather(Path.Combine(Folder, city + ".dat"), false);
        File.WriteAllText(Path.Combine(Folder, "Readme.txt"), "Not a weather file\n");
        // Houston's row is marine (TRUE) and Des Moines's is not, which gives ChlorideClasses
        // seven classes against three. The class values come from the column pairs, e.g. Houston's
        // parking garage takes pCs 0.3 and pb 0.03.
        File.WriteAllLines(Path.Combine(Folder, "chloride service life data.dat"), new[] { "Chloride data", "state,location,marine,deicing,pb,pCs,ub,uCs,rb,rCs",
            "Iowa,Des Moines,FALSE,Heavy,0.1,0.8,0.08,0.6,0.06,0.45", "Texas,Houston,TRUE,Light,0.03,0.3,0.02,0.2,0.01,0.1" });
    }

    /// <summary>Hourly rows alternate month - 1 and month + 1 °C; a leap year adds Feb 29 at 99 °C.</summary>
    public static string Weather(string path, bool leap)
    {
        // The first line is the marker that tells weather files from other files in the folder;
        // two more header lines come before the hourly rows.
        var text = new StringBuilder("This is a concrete durability center weather file\nstation\ncolumns\n");
        int year = leap ? 2004 : 2001;
        // 2001 and 2004 give 365 and 366 days, and the loop ends when AddDays reaches the next
        // year. Odd hours get month + 1 and even hours month - 1, e.g. March gives 4 then 2, so
        // every day's mean is exactly the month number.
        for (var day = new DateTime(year, 1, 1); day.Year == year; day = day.AddDays(1))
            for (int hour = 1; hour <= 24; hour++)
                text.AppendFormat("{0} {1} {2} 0 0 {3} 70 60\n", day.Month, day.Day, hour, day.Month == 2 && day.Day == 29 ? 99 : day.Month + (hour % 2) * 2 - 1);
        File.WriteAllText(path, text.ToString());
        // Returning the path lets a caller write the file and pass it to a reader in one
        // expression.
        return path;
    }

    public static ConcreteMix Mix(double flyAsh, double silicaFume)
    {
        // Several SCM constants here (0.871, 0.181, 0.2, the fly ash 0.4 and 50, the silica fume
        // 6.06) reappear in the D28 and m expectations of the Concrete test.
        return new ConcreteMix(0, 0, 28, 0, 23, new CementitiousMaterial(0.4, new SCM(0, 0.871, 0.181, 0.2, 1, "w/cm")), new List<CementitiousMaterial> {
            new CementitiousMaterial(flyAsh, new SCM(1, 0, 1, 0.4, 50, "Fly Ash")), new CementitiousMaterial(silicaFume, new SCM(0, 1, 6.06, 0, 1, "Silica Fume")) }, false, false);
    }

    /// <summary>Member type 0 deck, 1 rectangular column, 2 circular column: 40 mm, 10 mm cover, 5 years in Des Moines.</summary>
    public static BridgeDeck Deck(int memberType)
    {
        var member = new MemberDescript();
        member.assign_member_type(memberType);
        // The third argument is 1 only for the rectangular column, the member run through
        // TwoD_Diffusion; for the deck, the 10 mm cover falls on node 5.
        member.assign_mesh(new OneDMesh(memberType == 1 ? 5 : 2, 40, memberType == 1 ? 1 : 0));
        member.assign_cover(10);
        member.assign_Analysis(5);
        member.assign_Location("Iowa, Des Moines", DesMoines);
        var mix = Mix(20, 5);
        mix.calc_D28();
        mix.calc_m();
        var exposure = new Exposure();
        // Twelve points select the monthly profile that the exposure test checks.
        exposure.Assign_Exposure(12, DesMoines, null, false);
        return new BridgeDeck(new ProjectDescription("Alternative 1", "Deck", "Tester", new DateTime(2020, 1, 1)), new Reinforcement(0.05, 6, "Black Steel"), mix,
            new CorrosionInhibitor("None", 1, 1, 1), member, 0, exposure, new chloride("Urban Road", 0.6, 0.5, 0, 0, new Barrier("None", 0, 0, 1000000), false, false));
    }
}

static class UI
{
    public static T Find<T>(Control parent, string name) where T : Control
    {
        // Searches all descendants and takes the first match; a missing name throws
        // IndexOutOfRangeException and a wrong type InvalidCastException.
        return (T)parent.Controls.Find(name, true)[0];
    }
}

public class ModelTests
{
    [Fact]
    public void Exposure_reads_the_year_temperature_profile()
    {
        var exposure = new Exposure();
        var monthly = exposure.getyeartempprofile(12, Data.DesMoines);
        // The first row holds the first day of each month of a 365-day year; the second holds
        // monthly means, equal to the month number by construction.
        Assert.Equal(new double[] { 1, 32, 60, 91, 121, 152, 182, 213, 244, 274, 305, 335 }, monthly[0]);
        Assert.Equal(Enumerable.Range(1, 12).Select(m => (double)m), monthly[1]);
        // Twenty-four points start at days 1, 15, 32 and 46, twice a month; fifty-two points start
        // at days 1, 8 and 15, once a week.
        Assert.Equal(new double[] { 1, 15, 32, 46 }, exposure.getyeartempprofile(24, Data.DesMoines)[0].Take(4));
        Assert.Equal(new double[] { 1, 8, 15 }, exposure.getyeartempprofile(52, Data.DesMoines)[0].Take(3));
        var daily = exposure.getyeartempprofile(365, Data.DesMoines);
        // Indices 58 and 59 are Feb 28 and Mar 1, so the daily mean steps from 2 to 3.
        Assert.Equal(new double[] { 2, 3 }, daily[1].Skip(58).Take(2));
        // Feb 29 is skipped, and any other number of points reads nothing.
        Assert.Equal(daily[1], exposure.getyeartempprofile(365, Data.Weather(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "leap.dat"), true))[1]);
        Assert.All(exposure.getyeartempprofile(10, Data.DesMoines)[1], t => Assert.Equal(0, t));
    }

    [Fact]
    public void Diffusion_models_carry_surface_chloride_inwards()
    {
        var deck = Data.Deck(0);
        var conc = new OneD_Diffusion(deck).calcDiffusion();
        // Dimension 0 is the time step and dimension 2 the node, with node 0 at the exposed
        // surface.
        int last = conc.GetLength(0) - 1, nodes = conc.GetLength(2);
        // The surface node matches the CalcNodalValues boundary value to 12 decimals, so the
        // solver carries that value exactly.
        Assert.Equal(new CalcNodalValues().calcsurfaceconcentration(last * 30, 12, 30, 0, deck.chlor), conc[last, 0, 0], 12);
        // Each node lies between 0 and the node before it, so the profile never rises with depth.
        for (int i = 1; i < nodes; i++) Assert.InRange(conc[last, 0, i], 0, conc[last, 0, i - 1]);
        // The node at the steel starts free of chloride and holds some by the end of the five
        // years.
        Assert.True(conc[last, 0, 5] > 0 && conc[0, 0, 5] == 0);
        // The steel (10 mm = node 5) sees that node's history; corrosion starts once it passes the threshold.
        var steel = new steelConc().concatsteel1D(conc, 10, 2, deck.description.meshme.nodedepth, 0.05);
        // With 10 mm cover and 2 mm spacing the steel value is node 5 itself.
        Assert.Equal(conc[last, 0, 5], steel[last]);
        // The steel series has 12 entries a year; a first exceedance at index 30 would give 30 /
        // 12 = 2.5 years.
        Assert.Equal(Math.Round(Array.FindIndex(steel, c => c > 0.05) / 12.0, 1), new steelConc().calctimetostartofcorrosion(steel, 0.05, 12));
        // A threshold that is never reached gives 9999.
        Assert.Equal(9999, new steelConc().calctimetostartofcorrosion(steel, 10, 12));

        // A square column takes chloride from two faces, so more near the exposed corner.
        var square = new TwoD_Diffusion(Data.Deck(1)).calcDiffusion();
        last = square.GetLength(0) - 1;
        // Node (1,1) lies near both exposed faces, while (1,3) and (3,1) each lie near only one.
        Assert.True(square[last, 1, 1] > Math.Max(square[last, 1, 3], square[last, 3, 1]) && Math.Min(square[last, 1, 3], square[last, 3, 1]) > 0);
        // Both faces take chloride alike, so the corner is symmetric about its diagonal.
        Assert.Equal(square[last, 1, 3], square[last, 3, 1], 12);

        var circle = new Circular_Column(Data.Deck(2)).calcdiffusion();
        last = circle.GetLength(0) - 1;
        nodes = circle.GetLength(2);
        // For the circular column concentration grows toward the last node, so that end is the
        // exposed surface.
        Assert.True(circle[last, 0, nodes - 1] > circle[last, 0, nodes - 6] && circle[last, 0, nodes - 6] > 0);
    }

    [Fact]
    public void Pdfreport_writes_the_alternatives_with_their_inputs()
    {
        var deck = Data.Deck(0);
        var list = new BridgeDeckList(new List<BridgeDeck> { deck }, deck.Proj, new Units(true, true));
        string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "report.pdf");
        // Chap0501 writes the PDF to the given path and returns true; one blank 60 by 30 bitmap
        // per list fills the figure slots.
        Assert.True(new pdfreport().Chap0501(list, new List<Bitmap> { new Bitmap(60, 30) }, new List<Bitmap> { new Bitmap(60, 30) }, file));
        // The raw content stream of page 1 is searched as ASCII, so each value must appear
        // literally in it.
        string page = Encoding.ASCII.GetString(new iTextSharp.text.pdf.PdfReader(file).GetPageContent(1));
        // "0.04" and "0.01" are the 40 mm depth and 10 mm cover in metres; "Deck/Wall" is the name
        // shown for member type 0.
        foreach (var value in new[] { "Alternative 1", "Deck/Wall", "0.04", "0.01", "Iowa, Des Moines", "Fly Ash-20%", "Silica Fume-5%", "None", "Black Steel" })
            Assert.Contains(value, page);
    }
}

public class ControlTests
{
    /// <summary>
    /// Gives access to Deck_Drawing's protected drawing steps so one frame can be painted onto a
    /// bitmap and its pixels read.
    /// </summary>
    class DeckProbe : Deck_Drawing
    {
        public Bitmap Frame(double time)
        {
            // Moves the animation to the requested time before painting, so each frame shows that
            // moment.
            Change_Time(time, 10, 5);
            // The bitmap takes the control's size, which the test fixes so that pixel positions
            // stay stable.
            var frame = new Bitmap(Width, Height);
            using (var g = Graphics.FromImage(frame))
            {
                showdeck(g);
                showSteel(g);
            }
            return frame;
        }
    }

    [Fact]
    public void Concrete_computes_D28_m_and_threshold_from_the_mix()
    {
        var steels = new List<Reinforcement> { new Reinforcement(0.05, 6, "Black Steel"), new Reinforcement(0.5, 20, "Stainless Steel") };
        var inhibitors = new List<CorrosionInhibitor> { new CorrosionInhibitor("None", 1, 1, 1), new CorrosionInhibitor("Calcium Nitrite", 2, 1, 1) };
        var concrete = new Concrete();
        // The defaults come from a 50/15 mix while a 20/5 mix is loaded; the expectations below
        // use only the loaded percentages.
        concrete.load_SCMdefaults(Data.Mix(50, 15));
        concrete.load_conc(Data.Mix(20, 5), steels[0], steels, inhibitors[1], inhibitors, true, true, "m²/s", "%");
        // The expected D28 is 0.871e-12 · e^(0.4/0.181) · e^(-5/6.06), from the w/cm constants
        // with ratio 0.4 and 5% silica fume; 20% fly ash adds no factor. A ratio is compared
        // because D28 is of order 1e-12.
        Assert.Equal(1, concrete.concmix.get_D28() / (0.871e-12 * Math.Exp(0.4 / 0.181) * Math.Exp(-5 / 6.06)), 9);
        // 0.36 = 0.2 + 0.4 × 20/50, from the w/cm entry's 0.2 and the fly ash entry's 0.4 and 50.
        Assert.Equal(0.36, concrete.concmix.get_m());
        // 0.1 is black steel's 0.05 times the calcium nitrite factor 2; switching to stainless
        // below gives 0.5 × 2 = 1.0.
        Assert.Equal(0.1, concrete.Steel.getChlorideThreshold(), 12);
        Assert.Equal(0.36, UI.Find<Textbox_with_Labels>(concrete, "twlm").Value);
        UI.Find<Combobox_w_Labels>(concrete, "cwlSteelType").AssignValue(1);
        Assert.Equal(1.0, concrete.Steel.getChlorideThreshold(), 12);

        // Manual parameters: a typed D28 is stored, text that is not a number is ignored.
        UI.Find<CheckBox>(concrete, "chkMaterialParameters").Checked = true;
        var d28 = UI.Find<Textbox_with_Labels>(concrete, "twlD28").Controls.OfType<TextBox>().Single();
        d28.Text = "1E-11";
        d28.Text = "1E-1x";
        // The second text is not a number, so the stored D28 stays at the first value.
        Assert.Equal(1e-11, concrete.concmix.get_D28());

        // In kg/m³ a typed threshold is stored back in percent.
        concrete.load_conc(Data.Mix(20, 5), steels[0], steels, inhibitors[1], inhibitors, true, false, "m²/s", "kg/m³");
        // In this code 39.5 lb/yd³ stands for 1%, and 0.59327641875 converts lb/yd³ to kg/m³, so
        // this text should store 1%; "R" keeps the full double.
        UI.Find<Textbox_with_Labels>(concrete, "twlClth").Controls.OfType<TextBox>().Single().Text = (39.5 * 0.59327641875).ToString("R");
        Assert.Equal(1, concrete.Steel.getChlorideThreshold(), 9);
    }

    [Fact]
    public void Chloride_Loading_charts_the_surface_concentration_of_the_chosen_class()
    {
        var loading = new Chloride_Loading();
        var barriers = new List<Barrier> { new Barrier("None", 0, 0, 1000000), new Barrier("Membrane", 20, 10, 20) };
        loading.load_defaultBarrier_Types(barriers);
        loading.load_chloride(0, "%", new chloride("Urban Road", 0.6, 0.08, 0, 0, barriers[0], false, false), 30, true, true);
        loading.load_defaultClClasses(new List<ClExposureClass> { new ClExposureClass(0.8, 0.1, "Parking Garage"), new ClExposureClass(0.45, 0.06, "Rural Road") }, "");
        // Index 1 picks Rural Road, whose Csmax is 0.45.
        UI.Find<Combobox_w_Labels>(loading, "cwlChlorideLoadingTypes").AssignValue(1);
        Assert.Equal(0.45, loading.chlor.ClClass.Csmax);
        // The chart has 30 points, and point 20 equals the boundary value at time 20.
        var points = UI.Find<Chart>(loading, "chart1").Series["Default"].Points;
        Assert.Equal(30, points.Count);
        Assert.Equal(new CalcNodalValues().calcsurfaceconcentration(20, 1, 1, 0, loading.chlor), points[20].YValues[0], 12);
        Assert.True(points[20].YValues[0] > points[10].YValues[0] && points[10].YValues[0] > 0);

        // A membrane with a 20-year warranty keeps the surface free of chloride until then.
        UI.Find<Combobox_w_Labels>(loading, "cwlBarrier").AssignValue(1);
        points = UI.Find<Chart>(loading, "chart1").Series["Default"].Points;
        // With the membrane (20, 10, 20) point 20 is still zero and point 25 is positive.
        Assert.Equal(0, points[20].YValues[0]);
        Assert.True(points[25].YValues[0] > 0);

        // A reapplication period of 0, the spinner's lowest, charts as a barrier never reapplied.
        UI.Find<Input_w_Labels>(loading, "iwlReapplication").Controls.OfType<NumericUpDown>().Single().Value = 0;
        points = UI.Find<Chart>(loading, "chart1").Series["Default"].Points;
        // This runs after the chart is read and only shapes the expected value, so equality shows
        // a period of 0 charted like a 30000-year period.
        loading.chlor.barrier.assignreapplication(30000);
        Assert.Equal(new CalcNodalValues().calcsurfaceconcentration(25, 1, 1, 0, loading.chlor), points[25].YValues[0], 12);

        // In lb/yd³ the box shows Csmax converted once, and a value typed there is stored in percent.
        loading.change_unit_system(false, false, "lb/yd³");
        var csmax = UI.Find<Textbox_with_Labels>(loading, "twlcsmax");
        // 0.45% shows as 0.45 × 39.5 = 17.775 lb/yd³.
        Assert.Equal(0.45 * 39.5, csmax.Value, 9);
        csmax.Controls.OfType<TextBox>().Single().Text = "39.5";
        Assert.Equal(1, loading.chlor.ClClass.Csmax, 9);
    }

    [Fact]
    public void Weather_shows_the_year_profile_and_takes_manual_temperatures()
    {
        var weather = new Weather();
        int changes = 0;
        // The handler counts DGridChanged raisings, which reach three over the load, the edit and
        // the mode changes below.
        weather.DGridChanged += () => changes++;
        weather.load_weather(12, Data.DesMoines, null, "°F", false, false);
        Assert.Equal(Enumerable.Range(1, 12).Select(m => (double)m), weather.expose.originalTemperature[1]);
        Assert.Equal(13, UI.Find<Chart>(weather, "chart1").Series["User-Selected"].Points.Count);
        var table = UI.Find<Manually_Editable_Table>(weather, "manually_Editable_Table1");
        var grid = table.Controls.OfType<DataGridView>().Single();
        var manual = table.Controls.OfType<CheckBox>().Single();
        // January's 1 °C shows as 1 × 9/5 + 32 = 33.8 °F.
        Assert.Equal(33.8, Convert.ToDouble(grid[1, 0].Value), 9);

        // An edit in °F is stored in °C; leaving manual mode returns to the file's values.
        manual.Checked = true;
        grid[1, 0].Value = "50";
        // 50 °F is stored as (50 - 32) × 5/9 = 10 °C in updatedTemperature, while
        // originalTemperature keeps the file's 1.
        Assert.Equal(10, weather.expose.updatedTemperature[1][0], 9);
        Assert.Equal(1, weather.expose.originalTemperature[1][0]);
        Assert.True(weather.expose.manual);
        manual.Checked = false;
        Assert.Equal(1, weather.expose.updatedTemperature[1][0]);
        Assert.False(weather.expose.manual);
        Assert.Equal(3, changes);
    }

    [Fact]
    public void Deck_Drawing_colours_the_section_and_marks_corroding_bars()
    {
        // Three time steps, one row and three nodes; only the last step's node 2 holds chloride,
        // 0.5, so the top band's colour change shows that node drawn at the surface.
        var conc = new double[3, 1, 3];
        conc[2, 0, 2] = 0.5;
        var depth = new double[1, 1, 1, 3];
        for (int i = 0; i < 3; i++) depth[0, 0, 0, i] = 0.01;
        // The fixed size pins the pixel coordinates checked below.
        var deck = new DeckProbe { Size = new Size(1081, 399) };
        deck.newAnimation("%", true, true, conc, depth, 10, 0.03, 0, 10, 5, 0.5);
        using (var before = deck.Frame(0))
        using (var after = deck.Frame(10))
        {
            // The top band is the surface node: grey without chloride, the scale's top colour at the maximum.
            Assert.Equal(Color.FromArgb(125, 125, 125).ToArgb(), before.GetPixel(200, 5).ToArgb());
            Assert.Equal(Color.FromArgb(0, 255, 250).ToArgb(), after.GetPixel(200, 5).ToArgb());
            // The first bar sits at the 10 mm cover (120 px down); it turns red from corrosion onset.
            Assert.Equal(Color.Black.ToArgb(), before.GetPixel(50, 130).ToArgb());
            Assert.Equal(Color.OrangeRed.ToArgb(), after.GetPixel(50, 130).ToArgb());
        }
    }
}

/// <summary>
/// CitySelector and Chloride_Loading read "&lt;start-up folder&gt;\Weather Files". Under dotnet test
/// the start-up folder is the test host's, so these jobs run in a child process of this assembly
/// started from the output folder.
/// </summary>
public class StartupFolderTests
{
    public static int Main(string[] args)
    {
        // The jobs are internal instance methods, hence NonPublic | Instance; an exception inside
        // one comes back wrapped in TargetInvocationException, and left unhandled it ends the
        // process with a non-zero code.
        typeof(StartupFolderTests).GetMethod(args[0], System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(new StartupFolderTests(), null);
        return 0;
    }

    static void InChild(string job)
    {
        // Reading Data.Folder runs Data's static constructor, so the files are on disk before the
        // child starts.
        Assert.True(Directory.Exists(Data.Folder));
        var start = new ProcessStartInfo("mono", "CSharp.Tests.exe " + job) { UseShellExecute = false, RedirectStandardError = true, WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory };
        // MONO_IOMAP=all lets Mono resolve the library's backslash paths and differing letter
        // case.
        start.EnvironmentVariables["MONO_IOMAP"] = "all";
        using (var child = Process.Start(start))
        {
            // Standard error is read to the end before WaitForExit so the child cannot stall on a
            // full pipe.
            string errors = child.StandardError.ReadToEnd();
            child.WaitForExit();
            // A non-zero exit fails the test, with the child's standard error as the message.
            Assert.True(child.ExitCode == 0, errors);
        }
    }

    [Fact]
    public void CitySelector_fills_the_member_location_from_the_weather_files()
    {
        InChild(nameof(Cities));
    }

    [Fact]
    public void Chloride_Loading_reads_the_exposure_classes_of_a_city()
    {
        InChild(nameof(ChlorideClasses));
    }

    [Fact]
    public void MemberDescription_takes_a_typed_rectangular_column_width()
    {
        InChild(nameof(RectColumnWidth));
    }

    [Fact]
    public void Library_example_shows_the_exposure_class_it_asks_for()
    {
        InChild(nameof(ExampleExposureClass));
    }

    internal void Cities()
    {
        var member = new MemberDescription();
        // Cities come from "Weather Files" under the start-up folder, which the child has as its
        // working folder.
        member.load_cities();
        var selector = UI.Find<CitySelector>(member, "citySelector1");
        // Only marker files give states, so the Readme and the chloride table add none.
        Assert.Equal(new[] { "Iowa", "Texas" }, selector.states.Select(s => s.statename).OrderBy(s => s));
        Assert.Equal(new[] { "Ames", "Des Moines" }, selector.states.Single(s => s.statename == "Iowa").CityList.Select(c => c.CityName).OrderBy(c => c));
        var map = UI.Find<PictureBox>(selector, "imgmap");
        foreach (var location in new[] { "Iowa, Ames", "Texas, Houston", "Iowa, Des Moines" })
        {
            var shown = map.Image;
            selector.load_location(location);
            Assert.Equal(location, member.descript.projectLocation);
            // The stored path puts a backslash before the file name.
            Assert.EndsWith("\\" + location + ".dat", member.descript.weatherpath);
            // Each location replaces the map image, and every new one is 487 by 432.
            Assert.NotSame(shown, map.Image);
            Assert.Equal(new Size(487, 432), map.Image.Size);
        }
    }

    internal void ChlorideClasses()
    {
        var loading = new Chloride_Loading();
        // Houston is marine, so four ocean classes come before the three land classes.
        var houston = loading.get_ClOptionsforCity("Texas, Houston");
        Assert.Equal(new[] { "Splash Zone", "Spray Zone", "Within 0.5 Miles of Ocean", "Within 1 Mile of Ocean", "Parking Garage", "Urban Road", "Rural Road" },
            houston.Select(c => c.chlorideLoadingType));
        // These match the Texas row: parking pCs 0.3 and pb 0.03, rural rCs 0.1 and rb 0.01.
        Assert.Equal(new[] { 0.3, 0.03, 0.1, 0.01 }, new[] { houston[4].Csmax, houston[4].B, houston[6].Csmax, houston[6].B });
        // Des Moines is not marine, so only the pCs, uCs and rCs classes appear.
        Assert.Equal(new[] { 0.8, 0.6, 0.45 }, loading.get_ClOptionsforCity("Iowa, Des Moines").Select(c => c.Csmax));
        // A city without a chloride row yields an empty list.
        Assert.Empty(loading.get_ClOptionsforCity("Iowa, Ames"));
        // A name not in "State, City" form throws instead of returning an empty list.
        Assert.Throws<IndexOutOfRangeException>(() => loading.get_ClOptionsforCity("Houston"));
    }

    internal void RectColumnWidth()
    {
        var member = new MemberDescription();
        var desc = new MemberDescript();
        desc.assign_mesh(new OneDMesh(2, 200, 0));
        desc.assign_Location("Iowa, Des Moines", Data.DesMoines);
        member.load_cities();
        member.load_description(desc, true);
        // Index 1 selects the rectangular column.
        UI.Find<Combobox_w_Labels>(member, "cwlMemberType").AssignValue(1);
        // Typing 300 over the width passes 3 mm: one node across until the next keystroke.
        var width = UI.Find<Textbox_with_Labels>(member, "twldepth").Controls.OfType<TextBox>().Single();
        foreach (var text in new[] { "3", "30", "300" }) width.Text = text;
        // After the last keystroke the width gives 31 nodes each way, and nothing from the 3 mm
        // stage remains.
        Assert.Equal(new[] { 31, 31 }, new[] { member.descript.meshme.NumNodesX, member.descript.meshme.NumNodesY });
    }

    internal void ExampleExposureClass()
    {
        // The example's own start; its window closes once it idles.
        string shown = null;
        double csmax = 0;
        // The shown guard makes only the first Idle act; closing the form ends the example's
        // message loop and so its Main.
        Application.Idle += (sender, e) =>
        {
            if (shown != null) return;
            var loading = Application.OpenForms[0].Controls[0].Controls.OfType<Chloride_Loading>().Single();
            shown = UI.Find<Combobox_w_Labels>(loading, "cwlChlorideLoadingTypes").cboText;
            csmax = loading.chlor.ClClass.Csmax;
            Application.OpenForms[0].Close();
        };
        // Main runs synchronously and returns after the form closes, so shown and csmax are set by
        // the asserts.
        System.Reflection.Assembly.Load("LibraryExample").GetType("Program").GetMethod("Main", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static).Invoke(null, new object[] { new string[0] });
        Assert.Equal("Urban Road", shown);
        // 0.6 matches uCs in the Des Moines row of the chloride table.
        Assert.Equal(0.6, csmax);
    }
}
