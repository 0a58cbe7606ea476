/*
 * Holds the settings for one member analysis: weather path, project location, analysis period,
 * member type, a one-dimensional mesh, cover, and how many points per year and timesteps per
 * calculation are used. Values come in through either constructor or the assign_ methods and are
 * read back through get_ accessors. The mesh field is created once with the object, and every mesh
 * setter passes the incoming mesh to that instance's assign_OneDMesh instead of replacing the
 * field. Setting the member type through assign_member_type also sets the mesh's number of
 * dimensions.
 */
namespace BYOBServiceInputSets
{
    public class MemberDescript
    {
        public string projectLocation = "";
        public string weatherpath = "";
        public int analysisperiod;
        public int memberType;
        /// <summary>
        /// Never reassigned after construction; callers holding the mesh returned by assign_mesh()
        /// and this object work through the same meshme instance.
        /// </summary>
        public BYOBServiceInputsSets.OneDMesh meshme = new BYOBServiceInputsSets.OneDMesh();
        public double cover;
        public int PointsPerYear;
        public int timestepsforCalculation;

        /// <summary>
        /// Stores memberType directly without calling assign_member_type, so the mesh dimension
        /// count is left as the passed mesh sets it.
        /// </summary>
        public MemberDescript(string namepath, int analysis, string projectLoc, BYOBServiceInputsSets.OneDMesh mesh, double cov, int member,int pointperyear,int timestepcalcs)
        {
            weatherpath = namepath;
            analysisperiod = analysis;
            projectLocation = projectLoc;
            meshme.assign_OneDMesh(mesh);
            cover = cov;
            memberType = member;
            PointsPerYear = pointperyear;
            timestepsforCalculation = timestepcalcs;
        }//end definition

        /// <summary>
        /// memberType keeps its default of 0 without going through assign_member_type; sampling
        /// defaults to 12 points per year and 30 timesteps per calculation.
        /// </summary>
        public MemberDescript()
        {
            weatherpath = "";
            analysisperiod = 0;
            projectLocation = "";
            meshme.assign_OneDMesh(new BYOBServiceInputsSets.OneDMesh());
            cover = 0;

            PointsPerYear = 12;
            timestepsforCalculation = 30;
        }
        public void assign_MemberDescript(string namepath, int analysis, string projectLoc, BYOBServiceInputsSets.OneDMesh mesh, double cov, int membertype,int pointperyear,int timestepcalcs)
        {
            weatherpath = namepath;
            analysisperiod = analysis;
            projectLocation = projectLoc;
            meshme.assign_OneDMesh(mesh);
            cover = cov;
            // assign_member_type already stores memberType, so the next line writes the same value
            // again.
            assign_member_type(membertype);
            memberType = membertype;
            PointsPerYear = pointperyear;
            timestepsforCalculation = timestepcalcs;
        }//end definition
        public void assign_MemberDescript(MemberDescript descript)
        {
            // The member type and its mesh dimension count are applied first, before the mesh
            // itself is assigned from the source.
            assign_member_type(descript.get_member_type());
            weatherpath = descript.get_Path();
            analysisperiod = descript.analysisperiod;
            projectLocation = descript.projectLocation;
            meshme.assign_OneDMesh(descript.meshme);
            cover = descript.cover;
            PointsPerYear = descript.PointsPerYear;
            timestepsforCalculation = descript.timestepsforCalculation;
        }//end definition

        public void assign_pointsPerYear(int pointperyear,int timestepcalcs)
        {
            PointsPerYear = pointperyear;
            timestepsforCalculation = timestepcalcs;
        }

        public void assign_Path(string pathme)
        {
            weatherpath = pathme;
        }//end definition

        public string get_Path()
        {
            return weatherpath;
        }//end definition

        public void assign_Analysis(int analysis)
        {
            analysisperiod = analysis;
        }//end definition

        /// <summary>
        /// Overwrites the weather path as well as the project location.
        /// </summary>
        public void assign_Location(string projectLoc, string path)
        {
            weatherpath = path;
            projectLocation = projectLoc;
        }//end definition

        public void assign_mesh(BYOBServiceInputsSets.OneDMesh mesh)
        {
            meshme.assign_OneDMesh(mesh);
        }//end definition

        public void assign_cover(double cov)
        {
            cover = cov;
        }//end definition

        /// <summary>
        /// Maps the type to a mesh dimension count: 0 gives 0, 1 gives 1, 2 gives 0; any other
        /// value is stored but leaves the mesh dimension count unchanged.
        /// </summary>
        public void assign_member_type(int type)
        {
            memberType = type;
            if (memberType ==0)
                meshme.assign_num_dimensions(type);
            else if (memberType == 1)
                meshme.assign_num_dimensions(type);
            else if(memberType==2)
                meshme.assign_num_dimensions(0);

        }//end definition

        public int get_Analysis()
        {
            return analysisperiod;
        }//end definition

        public string get_Location()
        {
            return projectLocation;
        } //end defininiton

        /// <summary>
        /// Despite the assign_ prefix, this overload takes no argument and returns the mesh through
        /// get_OneDMesh.
        /// </summary>
        public BYOBServiceInputsSets.OneDMesh assign_mesh()
        {
            return meshme.get_OneDMesh();
        }//end definition

        public double get_cover()
        {
            return cover;
        }//end definition

        public int get_member_type()
        {
            return memberType;
        }
    }
}
