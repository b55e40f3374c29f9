/*
 * Groups six lists under one struct. A default instance has every list null, so Init must run
 * before anything is added; calling it again replaces the lists with new empty ones.
 */
using System;
using System.Collections.Generic;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// As a struct holding references, a copied instance shares its lists with the original.
        /// </summary>
        public struct DrawElementInfo
        {
            
            internal List<String> ListFugo;
            internal List<String> ListKai1;
            internal List<String> ListKai2;
            internal List<int> ListLevel1;
            internal List<int> ListLevel2;
            internal List<string> ViewDraftingNames;

            internal void Init()
            {
                ListFugo = new List<String>();
                ListKai1 = new List<String>();
                ListKai2 = new List<String>();
                ListLevel1 = new List<Int32>();
                ListLevel2 = new List<Int32>();
                ViewDraftingNames = new List<string>();
            }
        }
    }
}
