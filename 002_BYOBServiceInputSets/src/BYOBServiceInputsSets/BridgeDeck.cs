using System.Linq;
using System.Xml.Serialization;

using System.Windows.Forms;
using BYOBServiceInputSets;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// Bridge Deck object created so differet walks through the process, the diferent combonations of concentration ,etc., can be investigated.
    /// </summary>
    public class BridgeDeck
    {
        /// <summary>
        /// Member types in the order of MemberDescript.memberType: 0 deck/wall, 1 rectangular
        /// column, 2 circular column.
        /// </summary>
        public enum cMemberType
        {
            CONC_DECK_MEMBER_TYPE,
            CONC_RECT_REINF_CONC_COL_MEMBER_TYPE,
            CONC_CIRC_REINF_CONC_COL_MEMBER_TYPE
        }

        /// <summary>
        /// Constructor for the BridgeDeck using parameters, primarily used for individual deck assignment from preexisting value in a new or copied deck
        /// </summary>
        /// <param name="proj"></param>
        /// <param name="steel"></param>
        /// <param name="concrete"></param>
        /// <param name="descript"></param>
        /// <param name="startdate"></param>
        /// <param name="exposed"></param>
        public BridgeDeck(ProjectDescription proj, Reinforcement steel, ConcreteMix concrete, CorrosionInhibitor inhibitme, MemberDescript descript, int startdate, Exposure exposed, chloride chl)
        {
            // Each sub-object is filled through its own assign method rather than by reference, so
            // this deck keeps its own copies of the project, concrete, steel and member
            // description.
            Proj.assign_ProjectDescript(proj);
            Concrete.assign_ConcreteMix_mix(concrete);
            Steel.assign_Reinforcement(steel);
            description.assign_MemberDescript(descript);
            int numnodesy = description.meshme.NumNodesY;

            // A mesh with no Y nodes still needs one Y slot, so a 1D member gets a concentration
            // array of shape [time, 1, x].
            if (description.meshme.NumNodesY == 0)
            {
                numnodesy = 1;
            }

                // One time slot per animation point plus one for time zero; for example 75 years
                // at 4 points per year gives 301 slots.
                Concentration = new double[description.analysisperiod * description.PointsPerYear + 1, numnodesy, description.meshme.NumNodesX];
            Expose.Assign_Exposure(exposed);
            chlor.Assign_Exposure(chl);
            // Sized like the first dimension of Concentration so the steel-depth history lines up
            // with the stored time points.
            ClConcAtSteel = new double[description.analysisperiod * description.PointsPerYear + 1];
            Inhibitor.assignCorrosionInhibitor(inhibitme);
        }

        /// <summary>
        /// Constructor for the BridgeDeck using the BridgeDeck structure, freqequently used via copying and pasting of undo or other events.
        /// </summary>
        /// <param name="Deck"></param>
        public BridgeDeck(BridgeDeck Deck)
        {
            // Copy constructor: every part is copied through its assign method, so later edits to
            // the source deck do not reach this one.
            Proj.assign_ProjectDescript(Deck.Proj);
            Concrete.assign_ConcreteMix_mix(Deck.Concrete);
            Steel.assign_Reinforcement(Deck.Steel);
            description.assign_MemberDescript(Deck.description);
            int numnodesy = description.meshme.NumNodesY;
            if (description.meshme.NumNodesY == 0)
            {
                numnodesy = 1;
            }

            // The concentration and steel-depth arrays are not copied; they are re-created empty
            // at the source's size, so a copied deck has to be recalculated before its results are
            // read.
            Concentration = new double[Deck.description.analysisperiod * Deck.description.PointsPerYear + 1, numnodesy, Deck.description.meshme.NumNodesX];

            ClConcAtSteel = new double[Deck.description.analysisperiod * Deck.description.PointsPerYear + 1];
            Expose.Assign_Exposure(Deck.Expose);
            chlor.Assign_Exposure(Deck.chlor);
            Inhibitor.assignCorrosionInhibitor(Deck.Inhibitor);
        }

        /// <summary>
        /// Constructor for the bridege deck with no parameters specified.
        /// </summary>
        public BridgeDeck()
        {
            // Every reference is nulled, so a deck built this way cannot be passed to the other
            // constructors or assign methods until its parts are set.
            Concrete = null;
            Steel = null;
            description = null;
            Concentration = null;
            Concentration = null;
            ClConcAtSteel = null;
            Expose = null;
            chlor = null;
            Inhibitor = null;
        }

        /// <summary>
        /// Assignment method for the bridge deck object to set a pre computed concentration profile which can be computed using the 
        /// parameters defined in the input tabs.
        /// </summary>
        /// <param name="concentrate"></param>
        public void assign_concentration(double[,,] concentrate)
        {
            // The array is re-created at the incoming dimensions, so the stored profile need not
            // match the size the constructor allocated.
            Concentration = new double[concentrate.GetLength(0), concentrate.GetLength(1), concentrate.GetLength(2)];

            for (int i = 0; i < concentrate.GetLength(0); i++)
            {
                for (int j = 0; j < concentrate.GetLength(1); j++)
                {
                    for (int k = 0; k < concentrate.GetLength(2); k++)
                    {
                        Concentration[i, j, k] = concentrate[i, j, k];
                    }
                }
            }
        }

        /// <summary>
        /// Assignment method to assign the concentration of chlorides computed at the depth of the steel in the deck object.
        /// </summary>
        /// <param name="concentrate"></param>
        public void assign_steel_Cl(double[] concentrate)
        {
            // Indexes ClConcAtSteel by the input length; the input must be no longer than
            // ClConcAtSteel, or an IndexOutOfRangeException is thrown.
            for (int i = 0; i < concentrate.GetLength(0); i++)
            {
                ClConcAtSteel[i] = concentrate[i];
            }
        }

        /// <summary>
        /// Assignment method the assign the time to corrosion initiation, or the initiation time, to the bridge deck object.
        /// </summary>
        /// <param name="time"></param>
        public void assign_time_to_corrosion_initiation(double time)
        {
            timetocorrosioninitiation = time;
        }

        /// <summary>
        /// The time to corrosion initiation in the bridge deck
        /// </summary>
        [XmlIgnore]
        public double timetocorrosioninitiation;

        /// <summary>
        /// The Steel object declared for the bridge deck
        /// </summary>
        public Reinforcement Steel = new Reinforcement();

        /// <summary>
        /// The Concrete object declared for the bridge deck
        /// </summary>
        public ConcreteMix Concrete = new ConcreteMix();

        /// <summary>
        /// The MemberDescription object declared for the bridge deck
        /// </summary>
        public MemberDescript description = new MemberDescript();

        /// <summary>
        /// The Project Description object declared for the bridge deck
        /// </summary>
        public ProjectDescription Proj = new ProjectDescription();

        /// <summary>
        /// The concentration chloride level by measured as depth, y and x location in time
        /// </summary>
        [XmlIgnore]
        public double[,,] Concentration;

        /// <summary>
        /// The exposure
        /// </summary>
        public Exposure Expose = new Exposure();

        /// <summary>
        /// The chlorides involved in the DIVCON model
        /// </summary>
        public chloride chlor = new chloride();

        /// <summary>
        /// The concentration value of chloride at the steel depth
        /// </summary>
        [XmlIgnore]
        public double[] ClConcAtSteel = new double[1];

        /// <summary>
        /// Corrosion inhibtior object declared for the bridge deck
        /// </summary>
        public CorrosionInhibitor Inhibitor = new CorrosionInhibitor();
    }
}
