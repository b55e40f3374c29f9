/*
 * Collects the grid-line names touched by an element into four lists, split into start and end
 * names on the X and Y axes. Init must run before AddGrid, because a default struct holds null
 * lists and Contains on them would throw. AddGrid chooses which lists to fill by checking which
 * axis the two ends share, and adds only names not yet present. SwapGrid exchanges the start and
 * end contents on each axis.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// The four lists are references. A copy of this struct therefore shares the same List
        /// objects, and edits through one copy show in the other.
        /// </summary>
        public struct GridNameStruct
        {
            public List<string> startX;
            public List<string> startY;
            public List<string> endX;
            public List<string> endY;

            /// <summary>
            /// Replaces each list with a new empty one, dropping anything collected before.
            /// </summary>
            public void Init()
            {
                startX = new List<string>();
                startY = new List<string>();
                endX = new List<string>();
                endY = new List<string>();
            }

            /// <summary>
            /// If the X names match, only the Y names are stored; else if the Y names match, only
            /// the X names; otherwise all four. For example, AddGrid("X1","Y1","X1","Y3") adds Y1
            /// to startY and Y3 to endY and leaves both X lists alone. When both pairs match, the
            /// first branch wins.
            /// </summary>
            public void AddGrid(string _startX, string _startY, string _endX, string _endY)
            {
                //XYに通り芯を入れる
                if(_startX == _endX)
                {
                    if (startY.Contains(_startY) == false)
                    {
                        startY.Add(_startY);
                    }
                    if (endY.Contains(_endY) == false)
                    {
                        endY.Add(_endY);
                    }
                }
                else if (_startY == _endY)
                {
                    if (startX.Contains(_startX) == false)
                    {
                        startX.Add(_startX);
                    }
                    if (endX.Contains(_endX) == false)
                    {
                        endX.Add(_endX);
                    }
                }
                else
                {
                    if (startX.Contains(_startX) == false)
                    {
                        startX.Add(_startX);
                    }
                    if (startY.Contains(_startY) == false)
                    {
                        startY.Add(_startY);
                    }
                    if (endX.Contains(_endX) == false)
                    {
                        endX.Add(_endX);
                    }
                    if (endY.Contains(_endY) == false)
                    {
                        endY.Add(_endY);
                    }
                }
            }

            /// <summary>
            /// Moves contents through a temporary list rather than swapping references, so the same
            /// List objects stay in place and any struct copy sharing them also sees the swap. Each
            /// axis is skipped if either of its lists is null.
            /// </summary>
            public void SwapGrid()
            {
                List<string> tmpList = new List<string>();
                List<string> tmp2List = new List<string>();

                if (startX != null && endX != null)
                {
                    foreach (var e in startX)
                    {
                        tmpList.Add(e);
                    }
                    startX.Clear();

                    foreach (var e in endX)
                    {
                        startX.Add(e);
                    }
                    endX.Clear();

                    foreach (var e in tmpList)
                    {
                        endX.Add(e);
                    }
                }

                if (startY != null && endY != null)
                {
                    foreach (var e in startY)
                    {
                        tmp2List.Add(e);
                    }
                    startY.Clear();

                    foreach (var e in endY)
                    {
                        startY.Add(e);
                    }
                    endY.Clear();

                    foreach (var e in tmp2List)
                    {
                        endY.Add(e);
                    }
                }
            }
        }
    }
}
