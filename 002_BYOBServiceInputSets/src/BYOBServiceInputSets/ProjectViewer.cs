/*
 * Provides a WinForms user control showing a two-level tree where top-level nodes are analyses and
 * their children are alternatives. SelectedParent and SelectedChild track the current selection by
 * index, with SelectedChild -1 meaning the analysis itself is selected. Each handler updates these
 * indices, calls HighlightNode to paint the selected node blue, and raises one of the
 * parameterless events so the host can read the indices and react. The add-alternative and delete
 * buttons start disabled, are enabled once an analysis is added, and are disabled again when the
 * last analysis is deleted. Host code sets node names through changeDefaultNames and can rebuild
 * the tree with clearviewer, addanalysis and addalternative.
 */
namespace BYOBServiceInputSets
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    public class ProjectViewer : UserControl
    {
        /// <summary>
        /// Incremented each time an analysis is added through the buttons.
        /// </summary>
        private int currNumID = 1;
        private int currNumParentID;
        /// <summary>
        /// Text given to new analysis and alternative nodes; empty until changeDefaultNames sets
        /// it.
        /// </summary>
        public string analysisname = "";
        public string alternativename = "";
        private IContainer components;
        private Button cmdaddAlternative;
        private Button cmdproject;
        /// <summary>
        /// SelectedParent indexes the top-level analysis nodes; SelectedChild indexes an
        /// alternative under it, or is -1 when the analysis node itself is selected.
        /// </summary>
        public int SelectedParent;
        public int SelectedChild;
        private Button cmddeleteAlternative;
        private Button cmddeleteProject;
        private TreeView projectView;

        public ProjectViewer()
        {
            this.InitializeComponent();
        }//end definition

        public void changeDefaultNames(string analname, string altername)
        {
            analysisname = analname;
            alternativename = altername;


        }//end definition

        /// <summary>
        /// Appends an analysis with one default alternative and makes the new analysis the
        /// selection, e.g. with two analyses present SelectedParent becomes 2 and SelectedChild -1,
        /// then raises AAnalysisChanged.
        /// </summary>
        private void cmdproject_Click(object sender, EventArgs e)
        {
            TreeNode node;
            node = projectView.Nodes.Add(analysisname);
            SelectedParent = projectView.Nodes.Count-1;
            // The child count is read before the add, so a new analysis always gets "Default Alt.
            // 1".
            node.Nodes.Add("Default Alt. " +(projectView.Nodes[SelectedParent].Nodes.Count+1).ToString());

            cmdaddAlternative.Enabled = true;
            cmddeleteAlternative.Enabled = true;
            cmddeleteProject.Enabled = true;


            SelectedChild = -1;
            currNumID++;

            HighlightNode();
            this.OnAAnalysisValueChanged();
            

            
        }//end definition

        /// <summary>
        /// Adds only the top-level node: no default alternative, no selection change and no event,
        /// which suits rebuilding the tree from stored data.
        /// </summary>
        public void addanalysis(string analysis_name)
        {
            projectView.Nodes.Add(analysis_name);
            cmdaddAlternative.Enabled = true;
            cmddeleteAlternative.Enabled = true;
            cmddeleteProject.Enabled = true;
        }//end definition

        /// <summary>
        /// Appends an alternative under the given analysis index without changing the selection or
        /// raising events.
        /// </summary>
        public void addalternative(string alternative_name,int analysisnum)
        {
            TreeNode node = new TreeNode();
            if (projectView.Nodes[analysisnum] != null)
            {
                projectView.Nodes[analysisnum].Nodes.Add(alternative_name);
            }
        }//end definition

        /// <summary>
        /// Recomputes the selection indices from the clicked node, repaints, then raises
        /// AlternativeChanged or AnalysisChanged depending on whether an alternative is selected.
        /// </summary>
        private void projectView_NodeMouseDoubleClick(object sender, TreeNodeMouseClickEventArgs e)
        {
            if (projectView.SelectedNode != null)
            {
                if (projectView.SelectedNode.Parent == null)
                {
                    TreeNode node = projectView.SelectedNode;
                    SelectedChild = -1;
                    SelectedParent = projectView.SelectedNode.Index;

                }//end ifelse
                else
                {
                    TreeNode node = projectView.SelectedNode.Parent;
                    SelectedChild = projectView.SelectedNode.Index;
                    SelectedParent = projectView.SelectedNode.Parent.Index;

                }//end if else
            }//end if statement
            else
            {
                projectView.SelectedNode = projectView.Nodes[SelectedParent].Nodes[SelectedChild];
            }//end if else
            HighlightNode();
            if (SelectedChild >= 0)
            {
                this.OnAlternativeValueChanged();
            }//end if
            else
            {
                this.OnAnalysisValueChanged();
            }//end if else
        }//end definition

        /// <summary>
        /// When an analysis node is selected, SelectedChild is set to its current child count,
        /// which is the index the new alternative receives, e.g. with 2 children SelectedChild
        /// becomes 2 and points at the added node. When an alternative is selected, the selection
        /// stays on it and the new alternative goes to the end of its parent.
        /// </summary>
        private void cmdaddAlternative_Click(object sender, EventArgs e)
        {
            TreeNode parentNode = new TreeNode();
            if (projectView.Nodes.Count > 0)
            {
                if (projectView.SelectedNode == null)
                {
                    // With nothing selected, the stored SelectedParent decides which analysis
                    // receives the alternative.
                    projectView.SelectedNode = projectView.Nodes[SelectedParent];

                }//end if definition

                if (projectView.SelectedNode.Parent == null)
                {
                    parentNode = projectView.SelectedNode;
                    SelectedParent = projectView.SelectedNode.Index;
                    SelectedChild = projectView.Nodes[SelectedParent].Nodes.Count;
                }//end ifelse
                else
                {
                    parentNode = projectView.SelectedNode.Parent;
                    SelectedParent = projectView.SelectedNode.Parent.Index;
                    SelectedChild = projectView.SelectedNode.Index;
                }//end if else
                parentNode.Nodes.Add(alternativename);

                // Raised before HighlightNode, so handlers already see the updated indices.
                this.OnAAlternativeValueChanged();

                HighlightNode();
            }//end if statement
            else
            {
                parentNode = projectView.Nodes.Add(analysisname);

                SelectedParent = projectView.Nodes.Count - 1;
                parentNode.Nodes.Add("Default Alt. " +(projectView.Nodes[SelectedParent].Nodes.Count+1).ToString());
                SelectedChild = -1;
                currNumID++;
                HighlightNode();
                this.OnAAnalysisValueChanged();
            }//end ifelse


        }//end definition

        /// <summary>
        /// Resets every analysis and alternative to white background and black text, then paints
        /// only the tracked node blue with white text; SelectedParent, and SelectedChild when it is
        /// 0 or more, must index existing nodes.
        /// </summary>
        private void HighlightNode()
        {
            for (int nodenum = 0; nodenum < projectView.Nodes.Count; nodenum++)
            {
                projectView.Nodes[nodenum].BackColor = Color.White;
                projectView.Nodes[nodenum].ForeColor = Color.Black;
                for (int alternativenum = 0; alternativenum < projectView.Nodes[nodenum].Nodes.Count; alternativenum++)
                {
                    projectView.Nodes[nodenum].Nodes[alternativenum].BackColor = Color.White;
                    projectView.Nodes[nodenum].Nodes[alternativenum].ForeColor = Color.Black;
                }//end for alternatives

            }//end for definition

            if (SelectedChild >= 0)
            {
                projectView.Nodes[SelectedParent].Nodes[SelectedChild].BackColor = Color.Blue;
                projectView.Nodes[SelectedParent].Nodes[SelectedChild].ForeColor = Color.White;
            }//end ifstatement
            else
            {
                projectView.Nodes[SelectedParent].BackColor = Color.Blue;
                projectView.Nodes[SelectedParent].ForeColor = Color.White;
            }//end if else
        }//end definition

        /// <summary>
        /// Runs for user clicks and for every assignment to projectView.SelectedNode, so
        /// programmatic selection elsewhere in this control also updates the indices and raises
        /// AnalysisChanged or AlternativeChanged here.
        /// </summary>
        private void projectView_AfterSelect(object sender, TreeViewEventArgs e)
        {

            if (projectView.SelectedNode != null)
            {
                if (projectView.SelectedNode.Parent == null)
                {
                    TreeNode node = projectView.SelectedNode;
                    SelectedChild = -1;
                    SelectedParent = projectView.SelectedNode.Index;

                    this.OnAnalysisValueChanged();
                }//end ifelse
                else
                {
                    TreeNode node = projectView.SelectedNode.Parent;
                    SelectedChild = projectView.SelectedNode.Index;
                    SelectedParent = projectView.SelectedNode.Parent.Index;

                    this.OnAlternativeValueChanged();
                }//end if else
            }//end if statement
            else
            {
                // With no selected node, the stored indices are restored, choosing the analysis
                // node when SelectedChild is -1.
                if(SelectedChild>=0)
                    projectView.SelectedNode = projectView.Nodes[SelectedParent].Nodes[SelectedChild];
                else
                    projectView.SelectedNode = projectView.Nodes[SelectedParent];
            }//end if else
            HighlightNode();
        }//end definition

        private void cmddeleteProject_Click(object sender, EventArgs e)
        {
            this.DeleteAnalysisSet();
        }

        public void clearviewer()
        {
            this.projectView.Nodes.Clear();
        }//end defintion

        /// <summary>
        /// Asks for confirmation and then removes the analysis at SelectedParent together with its
        /// alternatives.
        /// </summary>
        private void DeleteAnalysisSet()
        {
            if (projectView.Nodes != null)
            {


                if (projectView.Nodes.Count > 0)
                {
                    if (MessageBox.Show("Are you sure you want to delete this analysis set?", "Delete Analysis?", MessageBoxButtons.OKCancel) == DialogResult.OK)
                    {
                        if (projectView.Nodes.Count > 1)
                        {
                            
                            // The selection moves to the previous analysis, e.g. removing index 2
                            // of three leaves SelectedParent 1; removing index 0 keeps
                            // SelectedParent 0, which now names the analysis that moved up.
                            projectView.Nodes[SelectedParent].Remove();
                            if (SelectedParent > 0)
                            {
                                SelectedParent--;
                                SelectedChild = -1;
                            }//end if statement
                            projectView.SelectedNode = projectView.Nodes[SelectedParent];
                            // Raised after removal and reselection, so handlers see the new
                            // indices.
                            this.OnDAnalysisValueChanged();
                        }//end if statement
                        else
                        {
                            // Deleting the only analysis resets the indices to 0 and -1, raises
                            // allAnalysisDeleted, and disables the buttons that need an existing
                            // analysis.
                            projectView.Nodes[SelectedParent].Remove();
                            SelectedParent = 0;
                            SelectedChild = -1;
                            this.OnallAnalysisDeletedValueChanged();
                            cmdaddAlternative.Enabled = false;
                            cmddeleteAlternative.Enabled = false;
                            cmddeleteProject.Enabled = false;
                        }//end if statement
                    }//end if statement
                }//end if statement

            }//end if statement

        }//end definition

        /// <summary>
        /// Deletes the selected alternative only when its analysis has more than one and the user
        /// confirms; SelectedChild must be 0 or more, so nothing happens while an analysis node is
        /// selected.
        /// </summary>
        private void cmddeleteAlternative_Click(object sender, EventArgs e)
        {
            if (projectView.Nodes != null)
            {
                if (projectView.Nodes.Count > 0)
                {
                    if (projectView.Nodes[SelectedParent].Nodes.Count > 1)
                    {
                        if (SelectedChild >= 0 && MessageBox.Show("Are you sure you want to delete this alternative?", "Delete Alternative?", MessageBoxButtons.OKCancel) == DialogResult.OK)
                        {
                            // Raised before the node is removed, so handlers still see the indices
                            // of the alternative being deleted.
                            this.OnDAlternativeValueChanged();
                            projectView.Nodes[SelectedParent].Nodes[SelectedChild].Remove();
                            // Selection steps back one, e.g. deleting index 2 selects index 1;
                            // deleting index 0 leaves SelectedChild 0, now the alternative that
                            // moved up.
                            if (SelectedChild > 0)
                            {
                                SelectedChild--;
                                projectView.SelectedNode = projectView.Nodes[SelectedParent].Nodes[SelectedChild];
                            }//end if definition


                        }//end if definition
                    }//end if definition
                    else
                    {
                        // An analysis's last alternative is never removed on its own; deleting it
                        // deletes the whole analysis after that method's own confirmation.
                        DeleteAnalysisSet();
                    }//end ifelse
                }//end ifstatement
            }//end ifstatement
        }//end definition

        /// <summary>
        /// Renames whichever node the indices currently track, updating both its Name and its
        /// displayed Text.
        /// </summary>
        public void changeName(string newname)
        {
            if (SelectedParent >= 0)
            {
                if (SelectedChild < 0)
                {
                    projectView.Nodes[SelectedParent].Name = newname;
                    projectView.Nodes[SelectedParent].Text = newname;
                }//end if definition
                else
                {
                    projectView.Nodes[SelectedParent].Nodes[SelectedChild].Name = newname;
                    projectView.Nodes[SelectedParent].Nodes[SelectedChild].Text = newname;
                }//end if else
            }//end ifdefinition
        }//end definition

        /// <summary>
        /// Raised when an analysis is added through either button; each On method below raises its
        /// event only when a handler is attached.
        /// </summary>
        [Category("Action"), Description("Fires when the combobox selection is changed")]
        public event AddedAnalysisValueHandler AAnalysisChanged;

        protected virtual void OnAAnalysisValueChanged()
        {
            if (AAnalysisChanged != null)
                AAnalysisChanged();
        }

        /// <summary>
        /// Raised after an analysis is deleted while other analyses remain.
        /// </summary>
        [Category("Action"), Description("Fires when the project view analysis selection is deleted")]
        public event DeletedAnalysisValueHandler DAnalysisChanged;

        protected virtual void OnDAnalysisValueChanged()
        {
            if (DAnalysisChanged != null)
                DAnalysisChanged();
        }
        /// <summary>
        /// Raised when an alternative is added to an existing analysis.
        /// </summary>
        [Category("Action"), Description("Fires when the project view alternative selection is added")]
        public event AddedAnalysisValueHandler AAlternativeChanged;

        protected virtual void OnAAlternativeValueChanged()
        {
            if (AAlternativeChanged != null)
                AAlternativeChanged();
        }

        /// <summary>
        /// Raised just before an alternative node is removed.
        /// </summary>
        [Category("Action"), Description("Fires when the project view alternative selection is deleted")]
        public event DeletedAnalysisValueHandler DAlternativeChanged;

        protected virtual void OnDAlternativeValueChanged()
        {
            if (DAlternativeChanged != null)
                DAlternativeChanged();
        }
        /// <summary>
        /// Raised when the selection lands on an alternative, by selection change or double-click.
        /// </summary>
        [Category("Action"), Description("Fires when the alternative selection is changed")]
        public event AlternativeChangedValueHandler AlternativeChanged;

        protected virtual void OnAlternativeValueChanged()
        {
            if (AlternativeChanged != null)
                AlternativeChanged();
        }

        /// <summary>
        /// Raised when the selection lands on an analysis node, by selection change, double-click
        /// or adding an analysis.
        /// </summary>
        [Category("Action"), Description("Fires when the project view alternative selection is deleted")]
        public event AnalysisChangedValueHandler AnalysisChanged;

        protected virtual void OnAnalysisValueChanged()
        {
            if (AnalysisChanged != null)
                AnalysisChanged();
        }

        /// <summary>
        /// Raised after the last analysis is removed and the indices are reset.
        /// </summary>
        [Category("Action"), Description("Fires when all project analysis are deleted")]
        public event allAnalysisDeletedValueHandler allAnalysisDeleted;

        protected virtual void OnallAnalysisDeletedValueChanged()
        {
            if (allAnalysisDeleted != null)
                allAnalysisDeleted();
        }

        /// <summary>
        /// Selects an alternative under the current SelectedParent; assigning SelectedNode triggers
        /// projectView_AfterSelect, which updates the indices, raises AlternativeChanged and
        /// repaints.
        /// </summary>
        public void selectAlternative(int childToSelect)
        {
            projectView.SelectedNode = projectView.Nodes[SelectedParent].Nodes[childToSelect];
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out the tree and four buttons and wires the tree's double-click and AfterSelect
        /// events; only Add Analysis starts enabled.
        /// </summary>
        private void InitializeComponent()
        {
            this.projectView = new TreeView();
            this.cmdaddAlternative = new Button();
            this.cmdproject = new Button();
            this.cmddeleteAlternative = new Button();
            this.cmddeleteProject = new Button();
            base.SuspendLayout();
            this.projectView.Location = new Point(3, 3);
            this.projectView.Name = "projectView";
            this.projectView.Size = new Size(213, 267);
            this.projectView.TabIndex = 0;
            this.projectView.NodeMouseDoubleClick += new TreeNodeMouseClickEventHandler(this.projectView_NodeMouseDoubleClick);
            this.projectView.AfterSelect += new TreeViewEventHandler(this.projectView_AfterSelect);
            this.cmdaddAlternative.Enabled = false;
            this.cmdaddAlternative.Location = new Point(3, 0x13b);
            this.cmdaddAlternative.Name = "cmdaddAlternative";
            this.cmdaddAlternative.Size = new Size(0x66, 0x17);
            this.cmdaddAlternative.TabIndex = 1;
            this.cmdaddAlternative.Text = "Add Alternative";
            this.cmdaddAlternative.UseVisualStyleBackColor = true;
            this.cmdaddAlternative.Click += new EventHandler(this.cmdaddAlternative_Click);
            this.cmdproject.Location = new Point(3, 0x114);
            this.cmdproject.Name = "cmdproject";
            this.cmdproject.Size = new Size(0x66, 0x17);
            this.cmdproject.TabIndex = 2;
            this.cmdproject.Text = "Add Analysis";
            this.cmdproject.UseVisualStyleBackColor = true;
            this.cmdproject.Click += new EventHandler(this.cmdproject_Click);
            this.cmddeleteAlternative.Enabled = false;
            this.cmddeleteAlternative.Location = new Point(0x6f, 0x13b);
            this.cmddeleteAlternative.Name = "cmddeleteAlternative";
            this.cmddeleteAlternative.Size = new Size(0x66, 0x17);
            this.cmddeleteAlternative.TabIndex = 3;
            this.cmddeleteAlternative.Text = "Delete Alternative";
            this.cmddeleteAlternative.UseVisualStyleBackColor = true;
            this.cmddeleteAlternative.Click += new EventHandler(this.cmddeleteAlternative_Click);
            this.cmddeleteProject.Enabled = false;
            this.cmddeleteProject.Location = new Point(0x6f, 0x114);
            this.cmddeleteProject.Name = "cmddeleteProject";
            this.cmddeleteProject.Size = new Size(0x66, 0x17);
            this.cmddeleteProject.TabIndex = 4;
            this.cmddeleteProject.Text = "Delete Analysis";
            this.cmddeleteProject.UseVisualStyleBackColor = true;
            this.cmddeleteProject.Click += new EventHandler(this.cmddeleteProject_Click);
            base.AutoScaleDimensions = new SizeF(6f, 13f);
            base.AutoScaleMode = AutoScaleMode.Font;
            base.Controls.Add(this.cmddeleteProject);
            base.Controls.Add(this.cmddeleteAlternative);
            base.Controls.Add(this.cmdproject);
            base.Controls.Add(this.cmdaddAlternative);
            base.Controls.Add(this.projectView);
            base.Name = "ProjectViewer";
            base.Size = new Size(0xdf, 0x15b);
            base.ResumeLayout(false);
        }


        /// <summary>
        /// These delegates carry no data, so handlers read SelectedParent, SelectedChild and the
        /// node names from the control itself.
        /// </summary>
        public delegate void AddedAlternativeValueHandler();

        public delegate void AddedAnalysisValueHandler();

        public delegate void AlternativeChangedValueHandler();

        public delegate void AnalysisChangedValueHandler();

        public delegate void DeletedAlternativeValueHandler();

        public delegate void DeletedAnalysisValueHandler();

        public delegate void allAnalysisDeletedValueHandler();
    }
}
