''' <summary>
''' Holds name tables as comma-separated strings, where an entry's position is its numeric code.
''' Entries written as "?" are turned into "Unknown" when read through LookUpId or LoadBoneLookUp;
''' "-" entries are left as they are.
''' </summary>
Module PublicStuctures
    Public Const AttachString As String = "Left wrist / Mountpoint,Right palm,Left palm,Right elbow,Left elbow,Right shoulder,Left shoulder,Right knee,Left knee,-,-,Helmet,Back,-,-,Bust,Bust,Face,Above character,Ground,Top of head,Left palm,Right palm,-,-,-,Right back sheath,Left back sheath,Middle back sheath,Belly,Left back,Right back,Left hip sheath,Right hip sheath,Bust,Right palm"
    Public Const ParticalAnimationNames As String = "Emission Speed,Speed Variation,Spread?,Horizontal Range,Gravity,Lifespan,Emission Rate,Emission Area Length,Emission Area Width,Gravity?"
    Public Const BoneLookupString As String = "LeftUpperArm,RightUpperArm,LeftShoulder,RightShoulder,Stomach,Waist,Head,Jaw,RightFinger1,RightFinger2,RightFinger3,RightFingers,RightThumb,LeftFinger1,LeftFinger2,LeftFinger3,LeftFingers,LeftThumb,?,LeftWrist,RightWrist,Mouth,AboveModel,?,Chest,?,Root"
    ''' <summary>
    ''' Read with LookUpId, index 1 gives "PlayOnce" and index 2 gives "Unknown".
    ''' </summary>
    Public Const LoopLookUp As String = "LoopSameAnimation,PlayOnce,?,NoLoopStayAtEnd"
End Module
