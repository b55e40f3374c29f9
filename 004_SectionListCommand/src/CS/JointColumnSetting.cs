/*
 * Holds one string per level, paired with that level's name. The constructor copies every name
 * from Common.LV_Origin and sets each string to "0". The ChangeJointLevelStrings overloads then
 * overwrite those strings, either in order through the private SetNumber cursor or at an explicit
 * index.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace SectionListCommand.CS
{
    public class JointColumnSetting
    {
        int SetNumber;
        public int W_JOINT;

        public string JointSettingHedderContent { get; set; }

        //"GL","2F","3F","4F",...
        public List<string> JointLevelNames { get; set; }

        //"1","-1",...
        public List<string> JointLevelStrings { get; set; }

        public JointColumnSetting()
        {
            SetNumber = 0;

            W_JOINT = 25;

            JointSettingHedderContent = "";

            JointLevelNames = new List<string>();

            JointLevelStrings = new List<string>();

            int count = Common.LV_Origin.Count();
            for (int i = 0; i < count; i++) 
            {
                JointLevelNames.Add(Common.LV_Origin[i].Name);

                JointLevelStrings.Add("0");
            }
        }

        public void ChangeJointLevelStrings(string value)
        {
            // Each sequential write advances SetNumber by one. Once it reaches the level count,
            // further calls are silently ignored.
            if (SetNumber< JointLevelStrings.Count())
            {
                JointLevelStrings[SetNumber] = value;
                SetNumber++;
            }
        }

        public void ChangeJointLevelStrings(string value,int index)
        {
            if (index < JointLevelStrings.Count())
            {
                JointLevelStrings[index] = value;
            }
        }
    }
}
