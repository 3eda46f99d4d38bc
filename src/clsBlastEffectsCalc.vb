'
' Class: clsBlastEffectsCalc
'
' Description: This class contains all the logic to calculate theoretical blast effects
'              based on range and charge weight for TNT.  Data from UFC 03-340-02 December 2008.
'              Adapted from RCBlast 3.2.
'
' Project: RCBLAST v3 
' 
' Module: RCBLAST v3
'
<Serializable()> Public Class clsBlastEffectsCalc

    ''' <summary>
    ''' Row count of each positive-phase table (rows 0 to 199). The constructor sizes the three
    ''' positive arrays from it and CalcBlastEffects passes it to the lookup as the row count, so it
    ''' must match the number of rows actually filled in; adding or removing a row means changing
    ''' this value too.
    ''' </summary>
    Private Const NUMPOSITIVEROWS As Integer = 200 
    ''' <summary>
    ''' Row count of each negative-phase table (rows 0 to 12), used the same way as NUMPOSITIVEROWS
    ''' for the three negative arrays. The three negative tables share this count even though their
    ''' key columns differ row by row.
    ''' </summary>
    Private Const NUMNEGATIVEROWS As Integer = 13
    ''' <summary>
    ''' Relative tolerance for the theta iteration in CalcBlastEffects: the loop stops once |(new −
    ''' old) / old| drops below 0.005, i.e. when successive estimates differ by less than half a
    ''' percent, or after the pass counter passes 50.
    ''' </summary>
    Private Const EPSILON As Double = 0.005
    ''' <summary>
    ''' Each table is an N×2 array in which column 0 is the key compared against the scaled distance
    ''' Z (standoff divided by the cube root of charge mass), and column 1 is the value looked up
    ''' for it. In every table the column 0 values rise from row to row; keep that order when
    ''' editing rows. Peak pressure is used unscaled; it is not multiplied by the charge term.
    ''' </summary>
    Private PeakPositivePressure(,) As Double      'Peak Pressure vs. Z  - all units are in Metric (kg, m and kPa)
    ''' <summary>
    ''' Column 1 is a scaled duration: CalcBlastEffects multiplies the looked-up value by
    ''' ChargeMass^(1/3) to get td_pos. Its keys start at 0.178515, not at the first key of the
    ''' pressure and impulse tables.
    ''' </summary>
    Private PositivePhaseDuration(,) As Double     'Duration vs. Z
    ''' <summary>
    ''' Column 1 is a scaled impulse: the looked-up value is multiplied by ChargeMass^(1/3) to give
    ''' Ir_pos. It shares its column 0 keys row for row with PeakPositivePressure.
    ''' </summary>
    Private PositiveImpulse(,) As Double           'Impulse vs. Z
    ''' <summary>
    ''' Column 1 holds positive magnitudes; CalcBlastEffects applies the minus sign itself when it
    ''' builds the negative part of the pressure curve, so entries here must stay positive.
    ''' </summary>
    Private PeakNegativePressure(,) As Double      'Peak Pressure vs. Z  - all units are in Metric (kg, m and kPa)
    ''' <summary>
    ''' Like the positive tables, the negative duration and impulse values are multiplied by
    ''' ChargeMass^(1/3) after lookup, while PeakNegativePressure is used as read.
    ''' </summary>
    Private NegativePhaseDuration(,) As Double     'Duration vs. Z
    Private NegativeImpulse(,) As Double           'Impulse vs. Z

    ' Valid Z - range
    Private lowerPosZ As Double
    ''' <summary>
    ''' With lowerPosZ, this bounds the Z values for which CalcBlastEffects computes the positive
    ''' phase at all. A Z outside these bounds skips every positive lookup and produces a warning
    ''' giving the bounds converted back to metres for the current charge.
    ''' </summary>
    Private upperPosZ As Double
    ''' <summary>
    ''' lowerNegZ and upperNegZ bound the Z values for the negative phase. The negative phase is
    ''' also computed only when the positive bounds pass, so the effective window is the overlap of
    ''' both ranges.
    ''' </summary>
    Private lowerNegZ As Double
    Private upperNegZ As Double

    ''' <summary>
    ''' Input to CalcBlastEffects together with _StandoffDistance. Its cube root divides the
    ''' standoff to form Z and multiplies the looked-up durations and impulses, so a zero or
    ''' negative mass makes Z infinite or NaN, and the range checks then fail.
    ''' </summary>
    Private _ChargeMass As Double                         'Charge weight (kg)
    Private _StandoffDistance As Double                   'Stand off (m)
    ''' <summary>
    ''' These four fields are written and read only through their properties. CalcBlastEffects
    ''' neither reads nor writes them; they feed CalcTriangularBlastEffects alone, so a caller has
    ''' to copy results into them before asking for the triangular pulse.
    ''' </summary>
    Private _Pr_pos As Double                             'Peak pressure
    Private _td_pos As Double                             'Positive phase duration
    ''' <summary>
    ''' Holds the negative-phase peak with its sign as the caller stores it:
    ''' CalcTriangularBlastEffects only builds the negative triangle when this value is below zero,
    ''' unlike the positive magnitudes returned in BlastParameters.Pr_neg.
    ''' </summary>
    Private _Pr_neg As Double                             'Peak negative overpressure
    Private _td_neg As Double                             'Negative phase duration

    ''' <summary>
    ''' Fills all six lookup tables row by row and then sets the four Z bounds. Every instance
    ''' carries its own copy of the data, and because the class is marked Serializable, these arrays
    ''' travel with a serialized object. No calculation runs here; ChargeMass and StandoffDistance
    ''' start at zero until set.
    ''' </summary>
    Public Sub New()
        ' calc blast effect data
        ReDim PeakPositivePressure(0 To NUMPOSITIVEROWS - 1, 0 To 1)
        ' Row 0 holds the smallest key in this table; keys then grow by roughly 3.3 percent per
        ' row up to row 199. Column 1 falls steadily from this first row as Z grows.
        PeakPositivePressure(0, 0) = 0.0662489                   'Range (m)
        PeakPositivePressure(0, 1) = 748653.62                   'Peak Pressure (kPa)
        PeakPositivePressure(1, 0) = 0.0684125018
        PeakPositivePressure(1, 1) = 719584.71
        PeakPositivePressure(2, 0) = 0.0706467162
        PeakPositivePressure(2, 1) = 691873.13
        PeakPositivePressure(3, 0) = 0.0729535267
        PeakPositivePressure(3, 1) = 665523.703
        PeakPositivePressure(4, 0) = 0.0753361069
        PeakPositivePressure(4, 1) = 640497.845
        PeakPositivePressure(5, 0) = 0.0777964403
        PeakPositivePressure(5, 1) = 616730.101
        PeakPositivePressure(6, 0) = 0.0803369071
        PeakPositivePressure(6, 1) = 594135.035
        PeakPositivePressure(7, 0) = 0.0829606809
        PeakPositivePressure(7, 1) = 572621.01
        PeakPositivePressure(8, 0) = 0.0856697452
        PeakPositivePressure(8, 1) = 552091.566
        PeakPositivePressure(9, 0) = 0.0884676703
        PeakPositivePressure(9, 1) = 532450.243
        PeakPositivePressure(10, 0) = 0.0913568364
        PeakPositivePressure(10, 1) = 513605.404
        PeakPositivePressure(11, 0) = 0.0943400204
        PeakPositivePressure(11, 1) = 495471.613
        PeakPositivePressure(12, 0) = 0.0974211893
        PeakPositivePressure(12, 1) = 477971.702
        PeakPositivePressure(13, 0) = 0.1006027233
        PeakPositivePressure(13, 1) = 461035.393
        PeakPositivePressure(14, 0) = 0.1038881927
        PeakPositivePressure(14, 1) = 444603.432
        PeakPositivePressure(15, 0) = 0.1072807711
        PeakPositivePressure(15, 1) = 428624.144
        PeakPositivePressure(16, 0) = 0.1107840288
        PeakPositivePressure(16, 1) = 413054.811
        PeakPositivePressure(17, 0) = 0.1144019328
        PeakPositivePressure(17, 1) = 397861.672
        PeakPositivePressure(18, 0) = 0.1181380534
        PeakPositivePressure(18, 1) = 383019.234
        PeakPositivePressure(19, 0) = 0.1219963576
        PeakPositivePressure(19, 1) = 368506.827
        PeakPositivePressure(20, 0) = 0.1259804157
        PeakPositivePressure(20, 1) = 354312.738
        PeakPositivePressure(21, 0) = 0.1300945914
        PeakPositivePressure(21, 1) = 340428.01
        PeakPositivePressure(22, 0) = 0.1343428517
        PeakPositivePressure(22, 1) = 326850.576
        PeakPositivePressure(23, 0) = 0.1387303537
        PeakPositivePressure(23, 1) = 313580.436
        PeakPositivePressure(24, 0) = 0.1432606677
        PeakPositivePressure(24, 1) = 300621.035
        PeakPositivePressure(25, 0) = 0.1479393475
        PeakPositivePressure(25, 1) = 287977.885
        PeakPositivePressure(26, 0) = 0.1527707568
        PeakPositivePressure(26, 1) = 275657.876
        PeakPositivePressure(27, 0) = 0.157759656
        PeakPositivePressure(27, 1) = 263667.898
        PeakPositivePressure(28, 0) = 0.1629115989
        PeakPositivePressure(28, 1) = 252015.53
        PeakPositivePressure(29, 0) = 0.1682317426
        PeakPositivePressure(29, 1) = 240709.04
        PeakPositivePressure(30, 0) = 0.1737260376
        PeakPositivePressure(30, 1) = 229753.94
        PeakPositivePressure(31, 0) = 0.1793992443
        PeakPositivePressure(31, 1) = 219155.742
        PeakPositivePressure(32, 0) = 0.1852581066
        PeakPositivePressure(32, 1) = 208918.58
        PeakPositivePressure(33, 0) = 0.1913081783
        PeakPositivePressure(33, 1) = 199044.521
        PeakPositivePressure(34, 0) = 0.1975558066
        PeakPositivePressure(34, 1) = 189534.943
        PeakPositivePressure(35, 0) = 0.2040073387
        PeakPositivePressure(35, 1) = 180388.468
        PeakPositivePressure(36, 0) = 0.2106695185
        PeakPositivePressure(36, 1) = 171603.718
        PeakPositivePressure(37, 0) = 0.2175494866
        PeakPositivePressure(37, 1) = 163177.248
        PeakPositivePressure(38, 0) = 0.2246539869
        PeakPositivePressure(38, 1) = 155102.168
        PeakPositivePressure(39, 0) = 0.2319905567
        PeakPositivePressure(39, 1) = 147373.655
        PeakPositivePressure(40, 0) = 0.2395667333
        PeakPositivePressure(40, 1) = 139982.752
        PeakPositivePressure(41, 0) = 0.2473904507
        PeakPositivePressure(41, 1) = 132921.88
        PeakPositivePressure(42, 0) = 0.2554696429
        PeakPositivePressure(42, 1) = 126180.704
        PeakPositivePressure(43, 0) = 0.2638122439
        PeakPositivePressure(43, 1) = 119748.2
        PeakPositivePressure(44, 0) = 0.2724277745
        PeakPositivePressure(44, 1) = 113614.722
        PeakPositivePressure(45, 0) = 0.2813245654
        PeakPositivePressure(45, 1) = 107769.246
        PeakPositivePressure(46, 0) = 0.2905117407
        PeakPositivePressure(46, 1) = 102198.681
        PeakPositivePressure(47, 0) = 0.2999992179
        PeakPositivePressure(47, 1) = 96892.003
        PeakPositivePressure(48, 0) = 0.3097961211
        PeakPositivePressure(48, 1) = 91838.188
        PeakPositivePressure(49, 0) = 0.3199135579
        PeakPositivePressure(49, 1) = 87024.834
        PeakPositivePressure(50, 0) = 0.3303606524
        PeakPositivePressure(50, 1) = 82441.606
        PeakPositivePressure(51, 0) = 0.3411497023
        PeakPositivePressure(51, 1) = 78075.413
        PeakPositivePressure(52, 0) = 0.3522906251
        PeakPositivePressure(52, 1) = 73917.298
        PeakPositivePressure(53, 0) = 0.3637953218
        PeakPositivePressure(53, 1) = 69956.237
        PeakPositivePressure(54, 0) = 0.3756760901
        PeakPositivePressure(54, 1) = 66181.4816
        PeakPositivePressure(55, 0) = 0.3879444343
        PeakPositivePressure(55, 1) = 62584.4193
        PeakPositivePressure(56, 0) = 0.400615429
        PeakPositivePressure(56, 1) = 59155.6797
        PeakPositivePressure(57, 0) = 0.413698595
        PeakPositivePressure(57, 1) = 55886.7881
        PeakPositivePressure(58, 0) = 0.42720623
        PeakPositivePressure(58, 1) = 52769.6832
        PeakPositivePressure(59, 0) = 0.441158169
        PeakPositivePressure(59, 1) = 49796.9238
        PeakPositivePressure(60, 0) = 0.455566313
        PeakPositivePressure(60, 1) = 46961.4821
        PeakPositivePressure(61, 0) = 0.470442563
        PeakPositivePressure(61, 1) = 44256.8815
        PeakPositivePressure(62, 0) = 0.485806754
        PeakPositivePressure(62, 1) = 41677.0587999999
        PeakPositivePressure(63, 0) = 0.501670787
        PeakPositivePressure(63, 1) = 39216.502
        PeakPositivePressure(64, 0) = 0.518054497
        PeakPositivePressure(64, 1) = 36870.1125
        PeakPositivePressure(65, 0) = 0.534973752
        PeakPositivePressure(65, 1) = 34633.0672999999
        PeakPositivePressure(66, 0) = 0.55244442
        PeakPositivePressure(66, 1) = 32501.0946
        PeakPositivePressure(67, 0) = 0.570486336
        PeakPositivePressure(67, 1) = 30470.1293
        PeakPositivePressure(68, 0) = 0.589115368
        PeakPositivePressure(68, 1) = 28536.4508
        PeakPositivePressure(69, 0) = 0.608355318
        PeakPositivePressure(69, 1) = 26696.683
        PeakPositivePressure(70, 0) = 0.628222054
        PeakPositivePressure(70, 1) = 24947.4498
        PeakPositivePressure(71, 0) = 0.648735411
        PeakPositivePressure(71, 1) = 23285.8574
        PeakPositivePressure(72, 0) = 0.669923158
        PeakPositivePressure(72, 1) = 21709.0809
        PeakPositivePressure(73, 0) = 0.691801163
        PeakPositivePressure(73, 1) = 20214.2265
        PeakPositivePressure(74, 0) = 0.714393228
        PeakPositivePressure(74, 1) = 18798.8827
        PeakPositivePressure(75, 0) = 0.737723155
        PeakPositivePressure(75, 1) = 17460.4313
        PeakPositivePressure(76, 0) = 0.761814746
        PeakPositivePressure(76, 1) = 16196.3919
        PeakPositivePressure(77, 0) = 0.78669577
        PeakPositivePressure(77, 1) = 15004.353
        PeakPositivePressure(78, 0) = 0.812386062
        PeakPositivePressure(78, 1) = 13881.9031
        PeakPositivePressure(79, 0) = 0.838917358
        PeakPositivePressure(79, 1) = 12826.6996
        PeakPositivePressure(80, 0) = 0.86631346
        PeakPositivePressure(80, 1) = 11836.1932
        PeakPositivePressure(81, 0) = 0.894602137
        PeakPositivePressure(81, 1) = 10908.0413
        PeakPositivePressure(82, 0) = 0.923819092
        PeakPositivePressure(82, 1) = 10039.8324
        PeakPositivePressure(83, 0) = 0.953988127
        PeakPositivePressure(83, 1) = 9229.0861
        PeakPositivePressure(84, 0) = 0.985144945
        PeakPositivePressure(84, 1) = 8473.39089999999
        PeakPositivePressure(85, 0) = 1.017313348
        PeakPositivePressure(85, 1) = 7770.1975
        PeakPositivePressure(86, 0) = 1.050536973
        PeakPositivePressure(86, 1) = 7117.0255
        PeakPositivePressure(87, 0) = 1.084847556
        PeakPositivePressure(87, 1) = 6511.48407
        PeakPositivePressure(88, 0) = 1.120272866
        PeakPositivePressure(88, 1) = 5951.05147
        PeakPositivePressure(89, 0) = 1.156860507
        PeakPositivePressure(89, 1) = 5433.28175
        PeakPositivePressure(90, 0) = 1.194638248
        PeakPositivePressure(90, 1) = 4955.77719
        PeakPositivePressure(91, 0) = 1.233653693
        PeakPositivePressure(91, 1) = 4516.14007
        PeakPositivePressure(92, 0) = 1.273938578
        PeakPositivePressure(92, 1) = 4112.04846
        PeakPositivePressure(93, 0) = 1.315544474
        PeakPositivePressure(93, 1) = 3741.23555
        PeakPositivePressure(94, 0) = 1.358507084
        PeakPositivePressure(94, 1) = 3401.48965
        PeakPositivePressure(95, 0) = 1.402870045
        PeakPositivePressure(95, 1) = 3090.68175
        PeakPositivePressure(96, 0) = 1.448684928
        PeakPositivePressure(96, 1) = 2806.75863
        PeakPositivePressure(97, 0) = 1.49599537
        PeakPositivePressure(97, 1) = 2547.74975
        PeakPositivePressure(98, 0) = 1.544848975
        PeakPositivePressure(98, 1) = 2311.78103
        PeakPositivePressure(99, 0) = 1.595301281
        PeakPositivePressure(99, 1) = 2097.06107
        PeakPositivePressure(100, 0) = 1.647399892
        PeakPositivePressure(100, 1) = 1901.90871
        PeakPositivePressure(101, 0) = 1.701196379
        PeakPositivePressure(101, 1) = 1724.73236
        PeakPositivePressure(102, 0) = 1.756754214
        PeakPositivePressure(102, 1) = 1564.02311
        PeakPositivePressure(103, 0) = 1.814124968
        PeakPositivePressure(103, 1) = 1418.38918
        PeakPositivePressure(104, 0) = 1.873368146
        PeakPositivePressure(104, 1) = 1286.52147
        PeakPositivePressure(105, 0) = 1.93454722
        PeakPositivePressure(105, 1) = 1167.20734
        PeakPositivePressure(106, 0) = 1.997725662
        PeakPositivePressure(106, 1) = 1059.30994
        PeakPositivePressure(107, 0) = 2.062966944
        PeakPositivePressure(107, 1) = 961.79577
        PeakPositivePressure(108, 0) = 2.130334538
        PeakPositivePressure(108, 1) = 873.70023
        PeakPositivePressure(109, 0) = 2.199907784
        PeakPositivePressure(109, 1) = 794.1414
        PeakPositivePressure(110, 0) = 2.271750154
        PeakPositivePressure(110, 1) = 722.31315
        PeakPositivePressure(111, 0) = 2.345940988
        PeakPositivePressure(111, 1) = 657.469293
        PeakPositivePressure(112, 0) = 2.422551692
        PeakPositivePressure(112, 1) = 598.941499
        PeakPositivePressure(113, 0) = 2.501665573
        PeakPositivePressure(113, 1) = 546.110357
        PeakPositivePressure(114, 0) = 2.583361971
        PeakPositivePressure(114, 1) = 498.417088
        PeakPositivePressure(115, 0) = 2.66772816
        PeakPositivePressure(115, 1) = 455.354588
        PeakPositivePressure(116, 0) = 2.754847447
        PeakPositivePressure(116, 1) = 416.461227
        PeakPositivePressure(117, 0) = 2.84481504
        PeakPositivePressure(117, 1) = 381.322227
        PeakPositivePressure(118, 0) = 2.937718213
        PeakPositivePressure(118, 1) = 349.561394
        PeakPositivePressure(119, 0) = 3.033656141
        PeakPositivePressure(119, 1) = 320.83974
        PeakPositivePressure(120, 0) = 3.132727999
        PeakPositivePressure(120, 1) = 294.85066
        PeakPositivePressure(121, 0) = 3.235032962
        PeakPositivePressure(121, 1) = 271.319243
        PeakPositivePressure(122, 0) = 3.340682106
        PeakPositivePressure(122, 1) = 249.998138
        PeakPositivePressure(123, 0) = 3.449778573
        PeakPositivePressure(123, 1) = 230.664109
        PeakPositivePressure(124, 0) = 3.562437406
        PeakPositivePressure(124, 1) = 213.118035
        PeakPositivePressure(125, 0) = 3.678777615
        PeakPositivePressure(125, 1) = 197.179398
        PeakPositivePressure(126, 0) = 3.798914243
        PeakPositivePressure(126, 1) = 182.686972
        PeakPositivePressure(127, 0) = 3.922978201
        PeakPositivePressure(127, 1) = 169.496756
        PeakPositivePressure(128, 0) = 4.0511004
        PeakPositivePressure(128, 1) = 157.478529
        PeakPositivePressure(129, 0) = 4.18339985
        PeakPositivePressure(129, 1) = 146.51585
        PeakPositivePressure(130, 0) = 4.32002333
        PeakPositivePressure(130, 1) = 136.503991
        PeakPositivePressure(131, 0) = 4.46108985
        PeakPositivePressure(131, 1) = 127.349937
        PeakPositivePressure(132, 0) = 4.60675809
        PeakPositivePressure(132, 1) = 118.970319
        PeakPositivePressure(133, 0) = 4.7572264
        PeakPositivePressure(133, 1) = 111.288658
        PeakPositivePressure(134, 0) = 4.91257412
        PeakPositivePressure(134, 1) = 104.237432
        PeakPositivePressure(135, 0) = 5.0729996
        PeakPositivePressure(135, 1) = 97.756698
        PeakPositivePressure(136, 0) = 5.23866152
        PeakPositivePressure(136, 1) = 91.792025
        PeakPositivePressure(137, 0) = 5.40975823
        PeakPositivePressure(137, 1) = 86.294494
        PeakPositivePressure(138, 0) = 5.58640874
        PeakPositivePressure(138, 1) = 81.220009
        PeakPositivePressure(139, 0) = 5.76885107
        PeakPositivePressure(139, 1) = 76.529986
        PeakPositivePressure(140, 0) = 5.9572439
        PeakPositivePressure(140, 1) = 72.187908
        PeakPositivePressure(141, 0) = 6.15182525
        PeakPositivePressure(141, 1) = 68.1628389
        PeakPositivePressure(142, 0) = 6.35271413
        PeakPositivePressure(142, 1) = 64.4259785
        PeakPositivePressure(143, 0) = 6.56014856
        PeakPositivePressure(143, 1) = 60.9515582
        PeakPositivePressure(144, 0) = 6.77440623
        PeakPositivePressure(144, 1) = 57.7164276
        PeakPositivePressure(145, 0) = 6.99564582
        PeakPositivePressure(145, 1) = 54.6999167
        PeakPositivePressure(146, 0) = 7.22410535
        PeakPositivePressure(146, 1) = 51.8832158
        PeakPositivePressure(147, 0) = 7.46002284
        PeakPositivePressure(147, 1) = 49.2494444
        PeakPositivePressure(148, 0) = 7.70363631
        PeakPositivePressure(148, 1) = 46.7834445
        PeakPositivePressure(149, 0) = 7.95522345
        PeakPositivePressure(149, 1) = 44.4713672
        PeakPositivePressure(150, 0) = 8.21502228
        PeakPositivePressure(150, 1) = 42.3009483
        PeakPositivePressure(151, 0) = 8.48331049
        PeakPositivePressure(151, 1) = 40.261026
        PeakPositivePressure(152, 0) = 8.7603261
        PeakPositivePressure(152, 1) = 38.3414031
        PeakPositivePressure(153, 0) = 9.04642614
        PeakPositivePressure(153, 1) = 36.5331226
        PeakPositivePressure(154, 0) = 9.34184863
        PeakPositivePressure(154, 1) = 34.8278476
        PeakPositivePressure(155, 0) = 9.6469506
        PeakPositivePressure(155, 1) = 33.2181369
        PeakPositivePressure(156, 0) = 9.96197007
        PeakPositivePressure(156, 1) = 31.6971694
        PeakPositivePressure(157, 0) = 10.28730374
        PeakPositivePressure(157, 1) = 30.258813
        PeakPositivePressure(158, 0) = 10.62326897
        PeakPositivePressure(158, 1) = 28.8975557
        PeakPositivePressure(159, 0) = 10.97018312
        PeakPositivePressure(159, 1) = 27.6081611
        PeakPositivePressure(160, 0) = 11.32844289
        PeakPositivePressure(160, 1) = 26.3860818
        PeakPositivePressure(161, 0) = 11.69840531
        PeakPositivePressure(161, 1) = 25.2269771
        PeakPositivePressure(162, 0) = 12.08042741
        PeakPositivePressure(162, 1) = 24.1269197
        PeakPositivePressure(163, 0) = 12.47494556
        PeakPositivePressure(163, 1) = 23.0823268
        PeakPositivePressure(164, 0) = 12.88235646
        PeakPositivePressure(164, 1) = 22.0898912
        PeakPositivePressure(165, 0) = 13.30305681
        PeakPositivePressure(165, 1) = 21.1464435
        PeakPositivePressure(166, 0) = 13.73748298
        PeakPositivePressure(166, 1) = 20.2492277
        PeakPositivePressure(167, 0) = 14.18611101
        PeakPositivePressure(167, 1) = 19.3954189
        PeakPositivePressure(168, 0) = 14.64941694
        PeakPositivePressure(168, 1) = 18.5824678
        PeakPositivePressure(169, 0) = 15.12783714
        PeakPositivePressure(169, 1) = 17.8081696
        PeakPositivePressure(170, 0) = 15.62184765
        PeakPositivePressure(170, 1) = 17.0701817
        PeakPositivePressure(171, 0) = 16.13200385
        PeakPositivePressure(171, 1) = 16.3663682
        PeakPositivePressure(172, 0) = 16.65886112
        PeakPositivePressure(172, 1) = 15.694731
        PeakPositivePressure(173, 0) = 17.20285583
        PeakPositivePressure(173, 1) = 15.0533409
        PeakPositivePressure(174, 0) = 17.76466237
        PeakPositivePressure(174, 1) = 14.4404065
        PeakPositivePressure(175, 0) = 18.34483612
        PeakPositivePressure(175, 1) = 13.8542053
        PeakPositivePressure(176, 0) = 18.94389279
        PeakPositivePressure(176, 1) = 13.2930148
        PeakPositivePressure(177, 0) = 19.56254644
        PeakPositivePressure(177, 1) = 12.7553192
        PeakPositivePressure(178, 0) = 20.20143179
        PeakPositivePressure(178, 1) = 12.2395338
        PeakPositivePressure(179, 0) = 20.86114389
        PeakPositivePressure(179, 1) = 11.7442806
        PeakPositivePressure(180, 0) = 21.5423968
        PeakPositivePressure(180, 1) = 11.2682505
        PeakPositivePressure(181, 0) = 22.24594425
        PeakPositivePressure(181, 1) = 10.8101344
        PeakPositivePressure(182, 0) = 22.97242096
        PeakPositivePressure(182, 1) = 10.368761
        PeakPositivePressure(183, 0) = 23.72266
        PeakPositivePressure(183, 1) = 9.9430279
        PeakPositivePressure(184, 0) = 24.49737543
        PeakPositivePressure(184, 1) = 9.5320394
        PeakPositivePressure(185, 0) = 25.29736065
        PeakPositivePressure(185, 1) = 9.134762
        PeakPositivePressure(186, 0) = 26.12352807
        PeakPositivePressure(186, 1) = 8.7505756
        PeakPositivePressure(187, 0) = 26.97663142
        PeakPositivePressure(187, 1) = 8.3786534
        PeakPositivePressure(188, 0) = 27.85762278
        PeakPositivePressure(188, 1) = 8.0186509
        PeakPositivePressure(189, 0) = 28.76737489
        PeakPositivePressure(189, 1) = 7.6700169
        PeakPositivePressure(190, 0) = 29.70683983
        PeakPositivePressure(190, 1) = 7.3325447
        PeakPositivePressure(191, 0) = 30.67696968
        PeakPositivePressure(191, 1) = 7.0060965
        PeakPositivePressure(192, 0) = 31.67879586
        PeakPositivePressure(192, 1) = 6.69064474
        PeakPositivePressure(193, 0) = 32.71334979
        PeakPositivePressure(193, 1) = 6.38636856
        PeakPositivePressure(194, 0) = 33.78166289
        PeakPositivePressure(194, 1) = 6.09355045
        PeakPositivePressure(195, 0) = 34.88488559
        PeakPositivePressure(195, 1) = 5.81262448
        PeakPositivePressure(196, 0) = 36.02412865
        PeakPositivePressure(196, 1) = 5.54414874
        PeakPositivePressure(197, 0) = 37.20058217
        PeakPositivePressure(197, 1) = 5.28884668
        PeakPositivePressure(198, 0) = 38.41547592
        PeakPositivePressure(198, 1) = 5.04755888
        ' Row 199 is the last row; index 199 is NUMPOSITIVEROWS − 1, the upper bound given to
        ' ReDim above. Its key ends the table at 39.67.
        PeakPositivePressure(199, 0) = 39.67
        PeakPositivePressure(199, 1) = 4.8212775


        ' Keys in this table start later than in the pressure table and use their own spacing, so
        ' a given row index does not mean the same Z here as in PeakPositivePressure or
        ' PositiveImpulse.
        ReDim PositivePhaseDuration(0 To NUMPOSITIVEROWS - 1, 0 To 1)
        PositivePhaseDuration(0, 0) = 0.178515                   'Range (m)
        PositivePhaseDuration(0, 1) = 0.2582684                   'Time (ms)
        PositivePhaseDuration(1, 0) = 0.1834289229
        PositivePhaseDuration(1, 1) = 0.253812
        PositivePhaseDuration(2, 0) = 0.1884777238
        PositivePhaseDuration(2, 1) = 0.2499237
        PositivePhaseDuration(3, 0) = 0.1936661631
        PositivePhaseDuration(3, 1) = 0.2465177
        PositivePhaseDuration(4, 0) = 0.1989970177
        PositivePhaseDuration(4, 1) = 0.2435173
        PositivePhaseDuration(5, 0) = 0.2044746513
        PositivePhaseDuration(5, 1) = 0.2408575
        PositivePhaseDuration(6, 0) = 0.2101030309
        PositivePhaseDuration(6, 1) = 0.2384863
        PositivePhaseDuration(7, 0) = 0.2158861235
        PositivePhaseDuration(7, 1) = 0.2363595
        PositivePhaseDuration(8, 0) = 0.2218286895
        PositivePhaseDuration(8, 1) = 0.2344394
        PositivePhaseDuration(9, 0) = 0.2279350926
        PositivePhaseDuration(9, 1) = 0.2326974
        PositivePhaseDuration(10, 0) = 0.2342089031
        PositivePhaseDuration(10, 1) = 0.2311101
        PositivePhaseDuration(11, 0) = 0.2406560715
        PositivePhaseDuration(11, 1) = 0.229658
        PositivePhaseDuration(12, 0) = 0.2472801681
        PositivePhaseDuration(12, 1) = 0.2283307
        PositivePhaseDuration(13, 0) = 0.2540871434
        PositivePhaseDuration(13, 1) = 0.2271204
        PositivePhaseDuration(14, 0) = 0.2610809644
        PositivePhaseDuration(14, 1) = 0.2260245
        PositivePhaseDuration(15, 0) = 0.2682675816
        PositivePhaseDuration(15, 1) = 0.2250417
        PositivePhaseDuration(16, 0) = 0.2756521521
        PositivePhaseDuration(16, 1) = 0.2241785
        PositivePhaseDuration(17, 0) = 0.2832394363
        PositivePhaseDuration(17, 1) = 0.2234414
        PositivePhaseDuration(18, 0) = 0.2910361781
        PositivePhaseDuration(18, 1) = 0.2228434
        PositivePhaseDuration(19, 0) = 0.2990471379
        PositivePhaseDuration(19, 1) = 0.2223962
        PositivePhaseDuration(20, 0) = 0.3072790596
        PositivePhaseDuration(20, 1) = 0.2221167
        PositivePhaseDuration(21, 0) = 0.3157371003
        ' Column 1 here does not change in one direction: it falls from row 0 to a low near this
        ' row, then climbs. An interpolated td_pos can therefore rise or fall as Z grows,
        ' depending on the region.
        PositivePhaseDuration(21, 1) = 0.2220257
        PositivePhaseDuration(22, 0) = 0.3244280039
        PositivePhaseDuration(22, 1) = 0.2221453
        PositivePhaseDuration(23, 0) = 0.3333585143
        PositivePhaseDuration(23, 1) = 0.2224976
        PositivePhaseDuration(24, 0) = 0.342534582
        PositivePhaseDuration(24, 1) = 0.2231099
        PositivePhaseDuration(25, 0) = 0.3519633476
        PositivePhaseDuration(25, 1) = 0.2240121
        PositivePhaseDuration(26, 0) = 0.361651555
        PositivePhaseDuration(26, 1) = 0.2252354
        PositivePhaseDuration(27, 0) = 0.3716063448
        PositivePhaseDuration(27, 1) = 0.2268149
        PositivePhaseDuration(28, 0) = 0.3818352543
        PositivePhaseDuration(28, 1) = 0.2287883
        PositivePhaseDuration(29, 0) = 0.3923458208
        PositivePhaseDuration(29, 1) = 0.2311959
        PositivePhaseDuration(30, 0) = 0.403146375
        PositivePhaseDuration(30, 1) = 0.2340845
        PositivePhaseDuration(31, 0) = 0.414242074
        PositivePhaseDuration(31, 1) = 0.2375009
        PositivePhaseDuration(32, 0) = 0.425643232
        PositivePhaseDuration(32, 1) = 0.241501
        PositivePhaseDuration(33, 0) = 0.43736175
        PositivePhaseDuration(33, 1) = 0.2461459
        PositivePhaseDuration(34, 0) = 0.449401595
        PositivePhaseDuration(34, 1) = 0.2514993
        PositivePhaseDuration(35, 0) = 0.461770701
        PositivePhaseDuration(35, 1) = 0.2576366
        PositivePhaseDuration(36, 0) = 0.474480969
        PositivePhaseDuration(36, 1) = 0.264641
        PositivePhaseDuration(37, 0) = 0.487540333
        PositivePhaseDuration(37, 1) = 0.2726035
        PositivePhaseDuration(38, 0) = 0.500960694
        PositivePhaseDuration(38, 1) = 0.2816268
        PositivePhaseDuration(39, 0) = 0.514749986
        PositivePhaseDuration(39, 1) = 0.2918292
        PositivePhaseDuration(40, 0) = 0.52892011
        PositivePhaseDuration(40, 1) = 0.3033394
        PositivePhaseDuration(41, 0) = 0.543479
        PositivePhaseDuration(41, 1) = 0.3163056
        PositivePhaseDuration(42, 0) = 0.558438557
        PositivePhaseDuration(42, 1) = 0.3308955
        PositivePhaseDuration(43, 0) = 0.573810682
        PositivePhaseDuration(43, 1) = 0.347295
        PositivePhaseDuration(44, 0) = 0.589607276
        PositivePhaseDuration(44, 1) = 0.3657173
        PositivePhaseDuration(45, 0) = 0.605836273
        PositivePhaseDuration(45, 1) = 0.3864029
        PositivePhaseDuration(46, 0) = 0.622513541
        PositivePhaseDuration(46, 1) = 0.4096196
        PositivePhaseDuration(47, 0) = 0.639647014
        PositivePhaseDuration(47, 1) = 0.4356742
        PositivePhaseDuration(48, 0) = 0.657256527
        PositivePhaseDuration(48, 1) = 0.4649086
        PositivePhaseDuration(49, 0) = 0.675346047
        PositivePhaseDuration(49, 1) = 0.4977063
        PositivePhaseDuration(50, 0) = 0.693935409
        PositivePhaseDuration(50, 1) = 0.5344989
        PositivePhaseDuration(51, 0) = 0.713036514
        PositivePhaseDuration(51, 1) = 0.5757661
        PositivePhaseDuration(52, 0) = 0.73266523
        PositivePhaseDuration(52, 1) = 0.6220409
        PositivePhaseDuration(53, 0) = 0.752833458
        PositivePhaseDuration(53, 1) = 0.6739096
        PositivePhaseDuration(54, 0) = 0.773557066
        PositivePhaseDuration(54, 1) = 0.732017
        PositivePhaseDuration(55, 0) = 0.794847955
        PositivePhaseDuration(55, 1) = 0.7970612
        PositivePhaseDuration(56, 0) = 0.81672596
        PositivePhaseDuration(56, 1) = 0.8697962
        PositivePhaseDuration(57, 0) = 0.839206949
        PositivePhaseDuration(57, 1) = 0.9510189
        PositivePhaseDuration(58, 0) = 0.862310757
        PositivePhaseDuration(58, 1) = 1.04156
        PositivePhaseDuration(59, 0) = 0.886045318
        PositivePhaseDuration(59, 1) = 1.1422658
        PositivePhaseDuration(60, 0) = 0.910434434
        PositivePhaseDuration(60, 1) = 1.2539787
        PositivePhaseDuration(61, 0) = 0.935493973
        PositivePhaseDuration(61, 1) = 1.377493
        PositivePhaseDuration(62, 0) = 0.961247737
        PositivePhaseDuration(62, 1) = 1.513525
        PositivePhaseDuration(63, 0) = 0.98770366
        PositivePhaseDuration(63, 1) = 1.662622
        PositivePhaseDuration(64, 0) = 1.014893478
        PositivePhaseDuration(64, 1) = 1.787149
        PositivePhaseDuration(65, 0) = 1.042829092
        PositivePhaseDuration(65, 1) = 1.901393
        PositivePhaseDuration(66, 0) = 1.071534304
        PositivePhaseDuration(66, 1) = 1.985191
        PositivePhaseDuration(67, 0) = 1.101028949
        PositivePhaseDuration(67, 1) = 2.047864
        PositivePhaseDuration(68, 0) = 1.131336829
        PositivePhaseDuration(68, 1) = 2.096172
        PositivePhaseDuration(69, 0) = 1.162477779
        PositivePhaseDuration(69, 1) = 2.134327
        PositivePhaseDuration(70, 0) = 1.194475601
        PositivePhaseDuration(70, 1) = 2.164539
        PositivePhaseDuration(71, 0) = 1.227358064
        PositivePhaseDuration(71, 1) = 2.187679
        PositivePhaseDuration(72, 0) = 1.261141036
        PositivePhaseDuration(72, 1) = 2.203903
        PositivePhaseDuration(73, 0) = 1.295856253
        PositivePhaseDuration(73, 1) = 2.213081
        PositivePhaseDuration(74, 0) = 1.33152355
        ' Near this row the scaled duration reaches a local high of about 2.215, then dips to
        ' about 2.036 around row 87 before rising again toward 7.12 at row 199. A longer standoff
        ' does not always give a longer positive phase.
        PositivePhaseDuration(74, 1) = 2.215213
        PositivePhaseDuration(75, 0) = 1.36817863
        PositivePhaseDuration(75, 1) = 2.210559
        PositivePhaseDuration(76, 0) = 1.405837361
        PositivePhaseDuration(76, 1) = 2.199821
        PositivePhaseDuration(77, 0) = 1.444535446
        PositivePhaseDuration(77, 1) = 2.184013
        PositivePhaseDuration(78, 0) = 1.484296687
        PositivePhaseDuration(78, 1) = 2.1645
        PositivePhaseDuration(79, 0) = 1.525156787
        PositivePhaseDuration(79, 1) = 2.142777
        PositivePhaseDuration(80, 0) = 1.567135581
        PositivePhaseDuration(80, 1) = 2.120365
        PositivePhaseDuration(81, 0) = 1.610272739
        PositivePhaseDuration(81, 1) = 2.098707
        PositivePhaseDuration(82, 0) = 1.654599997
        PositivePhaseDuration(82, 1) = 2.079051
        PositivePhaseDuration(83, 0) = 1.700145124
        PositivePhaseDuration(83, 1) = 2.062372
        PositivePhaseDuration(84, 0) = 1.746943823
        PositivePhaseDuration(84, 1) = 2.049398
        PositivePhaseDuration(85, 0) = 1.79502783
        PositivePhaseDuration(85, 1) = 2.040545
        PositivePhaseDuration(86, 0) = 1.844440782
        PositivePhaseDuration(86, 1) = 2.035982
        PositivePhaseDuration(87, 0) = 1.895210448
        ' This row is the bottom of the dip described above. After it the duration keeps rising to
        ' the end of the table.
        PositivePhaseDuration(87, 1) = 2.035696
        PositivePhaseDuration(88, 0) = 1.947376498
        PositivePhaseDuration(88, 1) = 2.039518
        PositivePhaseDuration(89, 0) = 2.000982569
        PositivePhaseDuration(89, 1) = 2.047266
        PositivePhaseDuration(90, 0) = 2.056060397
        PositivePhaseDuration(90, 1) = 2.058836
        PositivePhaseDuration(91, 0) = 2.112657586
        PositivePhaseDuration(91, 1) = 2.074267
        PositivePhaseDuration(92, 0) = 2.170809839
        PositivePhaseDuration(92, 1) = 2.093871
        PositivePhaseDuration(93, 0) = 2.23056476
        PositivePhaseDuration(93, 1) = 2.118324
        PositivePhaseDuration(94, 0) = 2.291962019
        PositivePhaseDuration(94, 1) = 2.148627
        PositivePhaseDuration(95, 0) = 2.355053187
        PositivePhaseDuration(95, 1) = 2.186158
        PositivePhaseDuration(96, 0) = 2.419877934
        PositivePhaseDuration(96, 1) = 2.232503
        PositivePhaseDuration(97, 0) = 2.486487831
        PositivePhaseDuration(97, 1) = 2.289157
        PositivePhaseDuration(98, 0) = 2.554930482
        PositivePhaseDuration(98, 1) = 2.35703
        PositivePhaseDuration(99, 0) = 2.625257458
        PositivePhaseDuration(99, 1) = 2.435615
        PositivePhaseDuration(100, 0) = 2.69752033
        PositivePhaseDuration(100, 1) = 2.52161
        PositivePhaseDuration(101, 0) = 2.771774636
        PositivePhaseDuration(101, 1) = 2.606851
        PositivePhaseDuration(102, 0) = 2.848071947
        PositivePhaseDuration(102, 1) = 2.699983
        PositivePhaseDuration(103, 0) = 2.926467801
        PositivePhaseDuration(103, 1) = 2.767271
        PositivePhaseDuration(104, 0) = 3.007021703
        PositivePhaseDuration(104, 1) = 2.832791
        PositivePhaseDuration(105, 0) = 3.089793158
        PositivePhaseDuration(105, 1) = 2.896543
        PositivePhaseDuration(106, 0) = 3.174841671
        PositivePhaseDuration(106, 1) = 2.958553
        PositivePhaseDuration(107, 0) = 3.262234681
        PositivePhaseDuration(107, 1) = 3.018821
        PositivePhaseDuration(108, 0) = 3.352031693
        PositivePhaseDuration(108, 1) = 3.077386
        PositivePhaseDuration(109, 0) = 3.444300146
        PositivePhaseDuration(109, 1) = 3.134287
        PositivePhaseDuration(110, 0) = 3.539107479
        PositivePhaseDuration(110, 1) = 3.189576
        PositivePhaseDuration(111, 0) = 3.636525098
        PositivePhaseDuration(111, 1) = 3.243305
        PositivePhaseDuration(112, 0) = 3.736628376
        PositivePhaseDuration(112, 1) = 3.295539
        PositivePhaseDuration(113, 0) = 3.839480785
        PositivePhaseDuration(113, 1) = 3.346343
        PositivePhaseDuration(114, 0) = 3.945169599
        PositivePhaseDuration(114, 1) = 3.395782
        PositivePhaseDuration(115, 0) = 4.05375829
        PositivePhaseDuration(115, 1) = 3.443934
        PositivePhaseDuration(116, 0) = 4.16535
        PositivePhaseDuration(116, 1) = 3.490877
        PositivePhaseDuration(117, 0) = 4.2799963
        PositivePhaseDuration(117, 1) = 3.536689
        PositivePhaseDuration(118, 0) = 4.3978162
        PositivePhaseDuration(118, 1) = 3.581435
        PositivePhaseDuration(119, 0) = 4.51888904
        PositivePhaseDuration(119, 1) = 3.625219
        PositivePhaseDuration(120, 0) = 4.64325449
        PositivePhaseDuration(120, 1) = 3.668106
        PositivePhaseDuration(121, 0) = 4.77107123
        PositivePhaseDuration(121, 1) = 3.710187
        PositivePhaseDuration(122, 0) = 4.9024186
        PositivePhaseDuration(122, 1) = 3.751527
        PositivePhaseDuration(123, 0) = 5.03733627
        PositivePhaseDuration(123, 1) = 3.792217
        PositivePhaseDuration(124, 0) = 5.17602259
        PositivePhaseDuration(124, 1) = 3.832322
        PositivePhaseDuration(125, 0) = 5.31847756
        PositivePhaseDuration(125, 1) = 3.871933
        PositivePhaseDuration(126, 0) = 5.46485986
        PositivePhaseDuration(126, 1) = 3.911102
        PositivePhaseDuration(127, 0) = 5.6152885
        PositivePhaseDuration(127, 1) = 3.949907
        PositivePhaseDuration(128, 0) = 5.76988249
        PositivePhaseDuration(128, 1) = 3.988413
        PositivePhaseDuration(129, 0) = 5.9286815
        PositivePhaseDuration(129, 1) = 4.026685
        PositivePhaseDuration(130, 0) = 6.09188388
        PositivePhaseDuration(130, 1) = 4.064801
        PositivePhaseDuration(131, 0) = 6.25956897
        PositivePhaseDuration(131, 1) = 4.102787
        PositivePhaseDuration(132, 0) = 6.43189545
        PositivePhaseDuration(132, 1) = 4.140721
        PositivePhaseDuration(133, 0) = 6.60890299
        PositivePhaseDuration(133, 1) = 4.178655
        PositivePhaseDuration(134, 0) = 6.79082961
        PositivePhaseDuration(134, 1) = 4.216628
        PositivePhaseDuration(135, 0) = 6.97775465
        PositivePhaseDuration(135, 1) = 4.254679
        PositivePhaseDuration(136, 0) = 7.16983679
        PositivePhaseDuration(136, 1) = 4.29286
        PositivePhaseDuration(137, 0) = 7.36719504
        PositivePhaseDuration(137, 1) = 4.33121
        PositivePhaseDuration(138, 0) = 7.56998808
        PositivePhaseDuration(138, 1) = 4.369755
        PositivePhaseDuration(139, 0) = 7.77837459
        PositivePhaseDuration(139, 1) = 4.408547
        PositivePhaseDuration(140, 0) = 7.99247358
        PositivePhaseDuration(140, 1) = 4.447586
        PositivePhaseDuration(141, 0) = 8.2124834
        PositivePhaseDuration(141, 1) = 4.486911
        PositivePhaseDuration(142, 0) = 8.43852306
        PositivePhaseDuration(142, 1) = 4.526535
        PositivePhaseDuration(143, 0) = 8.67079091
        PositivePhaseDuration(143, 1) = 4.566484
        PositivePhaseDuration(144, 0) = 8.9094853
        PositivePhaseDuration(144, 1) = 4.606771
        PositivePhaseDuration(145, 0) = 9.15472524
        PositivePhaseDuration(145, 1) = 4.647409
        PositivePhaseDuration(146, 0) = 9.40670908
        PositivePhaseDuration(146, 1) = 4.688398
        PositivePhaseDuration(147, 0) = 9.66563517
        PositivePhaseDuration(147, 1) = 4.729751
        PositivePhaseDuration(148, 0) = 9.93170186
        PositivePhaseDuration(148, 1) = 4.771455
        PositivePhaseDuration(149, 0) = 10.2051075
        PositivePhaseDuration(149, 1) = 4.813536
        PositivePhaseDuration(150, 0) = 10.48601077
        PositivePhaseDuration(150, 1) = 4.855968
        PositivePhaseDuration(151, 0) = 10.77464969
        PositivePhaseDuration(151, 1) = 4.898764
        PositivePhaseDuration(152, 0) = 11.07122261
        PositivePhaseDuration(152, 1) = 4.941885
        PositivePhaseDuration(153, 0) = 11.37596755
        PositivePhaseDuration(153, 1) = 4.985357
        PositivePhaseDuration(154, 0) = 11.68912253
        PositivePhaseDuration(154, 1) = 5.029128
        PositivePhaseDuration(155, 0) = 12.0108859
        PositivePhaseDuration(155, 1) = 5.073211
        PositivePhaseDuration(156, 0) = 12.34149568
        PositivePhaseDuration(156, 1) = 5.117593
        PositivePhaseDuration(157, 0) = 12.68118989
        PositivePhaseDuration(157, 1) = 5.162222
        PositivePhaseDuration(158, 0) = 13.03024622
        PositivePhaseDuration(158, 1) = 5.207098
        PositivePhaseDuration(159, 0) = 13.38894236
        PositivePhaseDuration(159, 1) = 5.252208
        PositivePhaseDuration(160, 0) = 13.75747666
        PositivePhaseDuration(160, 1) = 5.2975
        PositivePhaseDuration(161, 0) = 14.13616648
        PositivePhaseDuration(161, 1) = 5.342974
        PositivePhaseDuration(162, 0) = 14.52528951
        PositivePhaseDuration(162, 1) = 5.388591
        PositivePhaseDuration(163, 0) = 14.92512344
        PositivePhaseDuration(163, 1) = 5.434338
        PositivePhaseDuration(164, 0) = 15.33594596
        PositivePhaseDuration(164, 1) = 5.480176
        PositivePhaseDuration(165, 0) = 15.75807443
        PositivePhaseDuration(165, 1) = 5.526079
        PositivePhaseDuration(166, 0) = 16.19186588
        PositivePhaseDuration(166, 1) = 5.572021
        PositivePhaseDuration(167, 0) = 16.63755833
        PositivePhaseDuration(167, 1) = 5.617989
        PositivePhaseDuration(168, 0) = 17.09550881
        PositivePhaseDuration(168, 1) = 5.663944
        PositivePhaseDuration(169, 0) = 17.56607435
        PositivePhaseDuration(169, 1) = 5.70986
        PositivePhaseDuration(170, 0) = 18.04961198
        PositivePhaseDuration(170, 1) = 5.755737
        PositivePhaseDuration(171, 0) = 18.54643906
        PositivePhaseDuration(171, 1) = 5.801536
        PositivePhaseDuration(172, 0) = 19.05695229
        PositivePhaseDuration(172, 1) = 5.847244
        PositivePhaseDuration(173, 0) = 19.58154837
        PositivePhaseDuration(173, 1) = 5.892848
        PositivePhaseDuration(174, 0) = 20.12054466
        PositivePhaseDuration(174, 1) = 5.938322
        PositivePhaseDuration(175, 0) = 20.67437753
        PositivePhaseDuration(175, 1) = 5.983679
        PositivePhaseDuration(176, 0) = 21.24348335
        PositivePhaseDuration(176, 1) = 6.028906
        PositivePhaseDuration(177, 0) = 21.82821915
        PositivePhaseDuration(177, 1) = 6.074016
        PositivePhaseDuration(178, 0) = 22.42906097
        PositivePhaseDuration(178, 1) = 6.118983
        PositivePhaseDuration(179, 0) = 23.04644518
        PositivePhaseDuration(179, 1) = 6.163846
        PositivePhaseDuration(180, 0) = 23.68084782
        PositivePhaseDuration(180, 1) = 6.208605
        PositivePhaseDuration(181, 0) = 24.33266559
        PositivePhaseDuration(181, 1) = 6.253286
        PositivePhaseDuration(182, 0) = 25.00245387
        PositivePhaseDuration(182, 1) = 6.297915
        PositivePhaseDuration(183, 0) = 25.6906887
        PositivePhaseDuration(183, 1) = 6.342544
        PositivePhaseDuration(184, 0) = 26.39784612
        PositivePhaseDuration(184, 1) = 6.387199
        PositivePhaseDuration(185, 0) = 27.12448151
        PositivePhaseDuration(185, 1) = 6.431945
        PositivePhaseDuration(186, 0) = 27.87111058
        PositivePhaseDuration(186, 1) = 6.476821
        PositivePhaseDuration(187, 0) = 28.63832838
        PositivePhaseDuration(187, 1) = 6.521931
        PositivePhaseDuration(188, 0) = 29.42661095
        PositivePhaseDuration(188, 1) = 6.567314
        PositivePhaseDuration(189, 0) = 30.23663268
        PositivePhaseDuration(189, 1) = 6.6131
        PositivePhaseDuration(190, 0) = 31.06890928
        PositivePhaseDuration(190, 1) = 6.659367
        PositivePhaseDuration(191, 0) = 31.92411514
        PositivePhaseDuration(191, 1) = 6.706245
        PositivePhaseDuration(192, 0) = 32.80288498
        PositivePhaseDuration(192, 1) = 6.753838
        PositivePhaseDuration(193, 0) = 33.70581385
        PositivePhaseDuration(193, 1) = 6.802315
        PositivePhaseDuration(194, 0) = 34.63361581
        PositivePhaseDuration(194, 1) = 6.851806
        PositivePhaseDuration(195, 0) = 35.58692558
        PositivePhaseDuration(195, 1) = 6.90248
        PositivePhaseDuration(196, 0) = 36.56649689
        PositivePhaseDuration(196, 1) = 6.954545
        PositivePhaseDuration(197, 0) = 37.5730438
        PositivePhaseDuration(197, 1) = 7.008183
        PositivePhaseDuration(198, 0) = 38.60728037
        PositivePhaseDuration(198, 1) = 7.063615
        PositivePhaseDuration(199, 0) = 39.67
        PositivePhaseDuration(199, 1) = 7.121088

        ' Impulse uses the same keys as PeakPositivePressure row for row, so both lookups
        ' interpolate between matching pairs of rows for any Z in their shared range.
        ReDim PositiveImpulse(0 To NUMPOSITIVEROWS - 1, 0 To 1)
        PositiveImpulse(0, 0) = 0.0662489                   'Range (m)
        PositiveImpulse(0, 1) = 89985.6048                   'Impulse (ms-kPa)
        PositiveImpulse(1, 0) = 0.0684125018
        PositiveImpulse(1, 1) = 84013.79376
        PositiveImpulse(2, 0) = 0.0706467162
        PositiveImpulse(2, 1) = 78469.05248
        PositiveImpulse(3, 0) = 0.0729535267
        PositiveImpulse(3, 1) = 73319.04619
        PositiveImpulse(4, 0) = 0.0753361069
        PositiveImpulse(4, 1) = 68533.76894
        PositiveImpulse(5, 0) = 0.0777964403
        PositiveImpulse(5, 1) = 64085.72274
        PositiveImpulse(6, 0) = 0.0803369071
        PositiveImpulse(6, 1) = 59949.55928
        PositiveImpulse(7, 0) = 0.0829606809
        PositiveImpulse(7, 1) = 56101.90079
        PositiveImpulse(8, 0) = 0.0856697452
        PositiveImpulse(8, 1) = 52521.1609
        PositiveImpulse(9, 0) = 0.0884676703
        PositiveImpulse(9, 1) = 49187.72378
        PositiveImpulse(10, 0) = 0.0913568364
        PositiveImpulse(10, 1) = 46083.13801
        PositiveImpulse(11, 0) = 0.0943400204
        PositiveImpulse(11, 1) = 43190.74357
        PositiveImpulse(12, 0) = 0.0974211893
        PositiveImpulse(12, 1) = 40495.04485
        PositiveImpulse(13, 0) = 0.1006027233
        PositiveImpulse(13, 1) = 37981.62108
        PositiveImpulse(14, 0) = 0.1038881927
        PositiveImpulse(14, 1) = 35637.30547
        PositiveImpulse(15, 0) = 0.1072807711
        PositiveImpulse(15, 1) = 33450.00607
        PositiveImpulse(16, 0) = 0.1107840288
        PositiveImpulse(16, 1) = 31408.34749
        PositiveImpulse(17, 0) = 0.1144019328
        PositiveImpulse(17, 1) = 29501.93961
        PositiveImpulse(18, 0) = 0.1181380534
        PositiveImpulse(18, 1) = 27721.19844
        PositiveImpulse(19, 0) = 0.1219963576
        PositiveImpulse(19, 1) = 26057.25655
        PositiveImpulse(20, 0) = 0.1259804157
        PositiveImpulse(20, 1) = 24501.96307
        PositiveImpulse(21, 0) = 0.1300945914
        PositiveImpulse(21, 1) = 23047.61498
        PositiveImpulse(22, 0) = 0.1343428517
        PositiveImpulse(22, 1) = 21687.13625
        PositiveImpulse(23, 0) = 0.1387303537
        PositiveImpulse(23, 1) = 20414.07784
        PositiveImpulse(24, 0) = 0.1432606677
        PositiveImpulse(24, 1) = 19222.43856
        PositiveImpulse(25, 0) = 0.1479393475
        PositiveImpulse(25, 1) = 18106.5755
        PositiveImpulse(26, 0) = 0.1527707568
        PositiveImpulse(26, 1) = 17061.2936
        PositiveImpulse(27, 0) = 0.157759656
        PositiveImpulse(27, 1) = 16081.75608
        PositiveImpulse(28, 0) = 0.1629115989
        PositiveImpulse(28, 1) = 15163.66358
        PositiveImpulse(29, 0) = 0.1682317426
        PositiveImpulse(29, 1) = 14302.71674
        PositiveImpulse(30, 0) = 0.1737260376
        PositiveImpulse(30, 1) = 13495.15362
        PositiveImpulse(31, 0) = 0.1793992443
        PositiveImpulse(31, 1) = 12737.3914199999
        PositiveImpulse(32, 0) = 0.1852581066
        PositiveImpulse(32, 1) = 12026.20562
        PositiveImpulse(33, 0) = 0.1913081783
        PositiveImpulse(33, 1) = 11358.28213
        PositiveImpulse(34, 0) = 0.1975558066
        PositiveImpulse(34, 1) = 10731.02342
        PositiveImpulse(35, 0) = 0.2040073387
        PositiveImpulse(35, 1) = 10141.65282
        PositiveImpulse(36, 0) = 0.2106695185
        PositiveImpulse(36, 1) = 9587.75194
        PositiveImpulse(37, 0) = 0.2175494866
        PositiveImpulse(37, 1) = 9066.90239
        PositiveImpulse(38, 0) = 0.2246539869
        PositiveImpulse(38, 1) = 8577.070931
        PositiveImpulse(39, 0) = 0.2319905567
        PositiveImpulse(39, 1) = 8116.233281
        PositiveImpulse(40, 0) = 0.2395667333
        PositiveImpulse(40, 1) = 7682.553255
        PositiveImpulse(41, 0) = 0.2473904507
        PositiveImpulse(41, 1) = 7274.284238
        PositiveImpulse(42, 0) = 0.2554696429
        PositiveImpulse(42, 1) = 6889.81397
        PositiveImpulse(43, 0) = 0.2638122439
        PositiveImpulse(43, 1) = 6527.646632
        PositiveImpulse(44, 0) = 0.2724277745
        PositiveImpulse(44, 1) = 6186.375975
        PositiveImpulse(45, 0) = 0.2813245654
        PositiveImpulse(45, 1) = 5864.703234
        PositiveImpulse(46, 0) = 0.2905117407
        PositiveImpulse(46, 1) = 5561.410257
        PositiveImpulse(47, 0) = 0.2999992179
        PositiveImpulse(47, 1) = 5275.359505
        PositiveImpulse(48, 0) = 0.3097961211
        PositiveImpulse(48, 1) = 5005.476138
        PositiveImpulse(49, 0) = 0.3199135579
        PositiveImpulse(49, 1) = 4750.783843
        PositiveImpulse(50, 0) = 0.3303606524
        PositiveImpulse(50, 1) = 4510.351092
        PositiveImpulse(51, 0) = 0.3411497023
        PositiveImpulse(51, 1) = 4283.309056
        PositiveImpulse(52, 0) = 0.3522906251
        PositiveImpulse(52, 1) = 4068.842648
        PositiveImpulse(53, 0) = 0.3637953218
        PositiveImpulse(53, 1) = 3866.208437
        PositiveImpulse(54, 0) = 0.3756760901
        PositiveImpulse(54, 1) = 3674.689863
        PositiveImpulse(55, 0) = 0.3879444343
        PositiveImpulse(55, 1) = 3493.615151
        PositiveImpulse(56, 0) = 0.400615429
        PositiveImpulse(56, 1) = 3322.384182
        PositiveImpulse(57, 0) = 0.413698595
        PositiveImpulse(57, 1) = 3160.405794
        PositiveImpulse(58, 0) = 0.42720623
        PositiveImpulse(58, 1) = 3007.13361
        PositiveImpulse(59, 0) = 0.441158169
        PositiveImpulse(59, 1) = 2862.066038
        PositiveImpulse(60, 0) = 0.455566313
        PositiveImpulse(60, 1) = 2724.7194
        PositiveImpulse(61, 0) = 0.470442563
        PositiveImpulse(61, 1) = 2594.645846
        PositiveImpulse(62, 0) = 0.485806754
        PositiveImpulse(62, 1) = 2471.424397
        PositiveImpulse(63, 0) = 0.501670787
        PositiveImpulse(63, 1) = 2354.660945
        PositiveImpulse(64, 0) = 0.518054497
        PositiveImpulse(64, 1) = 2243.99721
        PositiveImpulse(65, 0) = 0.534973752
        PositiveImpulse(65, 1) = 2139.074912
        PositiveImpulse(66, 0) = 0.55244442
        PositiveImpulse(66, 1) = 2039.571599
        PositiveImpulse(67, 0) = 0.570486336
        PositiveImpulse(67, 1) = 1945.182733
        PositiveImpulse(68, 0) = 0.589115368
        PositiveImpulse(68, 1) = 1855.62169
        PositiveImpulse(69, 0) = 0.608355318
        PositiveImpulse(69, 1) = 1770.628717
        PositiveImpulse(70, 0) = 0.628222054
        PositiveImpulse(70, 1) = 1689.926147
        PositiveImpulse(71, 0) = 0.648735411
        PositiveImpulse(71, 1) = 1613.299012
        PositiveImpulse(72, 0) = 0.669923158
        PositiveImpulse(72, 1) = 1540.505473
        PositiveImpulse(73, 0) = 0.691801163
        PositiveImpulse(73, 1) = 1471.357433
        PositiveImpulse(74, 0) = 0.714393228
        PositiveImpulse(74, 1) = 1405.630967
        PositiveImpulse(75, 0) = 0.737723155
        PositiveImpulse(75, 1) = 1343.155892
        PositiveImpulse(76, 0) = 0.761814746
        PositiveImpulse(76, 1) = 1283.753068
        PositiveImpulse(77, 0) = 0.78669577
        PositiveImpulse(77, 1) = 1227.252312
        PositiveImpulse(78, 0) = 0.812386062
        PositiveImpulse(78, 1) = 1173.510312
        PositiveImpulse(79, 0) = 0.838917358
        PositiveImpulse(79, 1) = 1122.365842
        PositiveImpulse(80, 0) = 0.86631346
        PositiveImpulse(80, 1) = 1073.693504
        PositiveImpulse(81, 0) = 0.894602137
        PositiveImpulse(81, 1) = 1027.349986
        PositiveImpulse(82, 0) = 0.923819092
        PositiveImpulse(82, 1) = 983.227804
        PositiveImpulse(83, 0) = 0.953988127
        PositiveImpulse(83, 1) = 941.192603
        PositiveImpulse(84, 0) = 0.985144945
        PositiveImpulse(84, 1) = 901.145856
        PositiveImpulse(85, 0) = 1.017313348
        PositiveImpulse(85, 1) = 862.9908274
        PositiveImpulse(86, 0) = 1.050536973
        PositiveImpulse(86, 1) = 826.6200332
        PositiveImpulse(87, 0) = 1.084847556
        PositiveImpulse(87, 1) = 791.9439034
        PositiveImpulse(88, 0) = 1.120272866
        PositiveImpulse(88, 1) = 758.8764508
        PositiveImpulse(89, 0) = 1.156860507
        PositiveImpulse(89, 1) = 727.335271
        PositiveImpulse(90, 0) = 1.194638248
        PositiveImpulse(90, 1) = 697.2442295
        PositiveImpulse(91, 0) = 1.233653693
        PositiveImpulse(91, 1) = 668.5289832
        PositiveImpulse(92, 0) = 1.273938578
        PositiveImpulse(92, 1) = 641.1205632
        PositiveImpulse(93, 0) = 1.315544474
        PositiveImpulse(93, 1) = 614.9535834
        PositiveImpulse(94, 0) = 1.358507084
        PositiveImpulse(94, 1) = 589.9671362
        PositiveImpulse(95, 0) = 1.402870045
        PositiveImpulse(95, 1) = 566.1012097
        PositiveImpulse(96, 0) = 1.448684928
        PositiveImpulse(96, 1) = 543.3020619
        PositiveImpulse(97, 0) = 1.49599537
        PositiveImpulse(97, 1) = 521.5159508
        PositiveImpulse(98, 0) = 1.544848975
        PositiveImpulse(98, 1) = 500.6936129
        PositiveImpulse(99, 0) = 1.595301281
        PositiveImpulse(99, 1) = 480.7884718
        PositiveImpulse(100, 0) = 1.647399892
        PositiveImpulse(100, 1) = 461.7566382
        PositiveImpulse(101, 0) = 1.701196379
        PositiveImpulse(101, 1) = 443.5542228
        PositiveImpulse(102, 0) = 1.756754214
        PositiveImpulse(102, 1) = 426.1436062
        PositiveImpulse(103, 0) = 1.814124968
        PositiveImpulse(103, 1) = 409.4853776
        PositiveImpulse(104, 0) = 1.873368146
        PositiveImpulse(104, 1) = 393.543709
        PositiveImpulse(105, 0) = 1.93454722
        PositiveImpulse(105, 1) = 378.2854595
        PositiveImpulse(106, 0) = 1.997725662
        PositiveImpulse(106, 1) = 363.6774882
        PositiveImpulse(107, 0) = 2.062966944
        PositiveImpulse(107, 1) = 349.690237
        PositiveImpulse(108, 0) = 2.130334538
        PositiveImpulse(108, 1) = 336.2941478
        PositiveImpulse(109, 0) = 2.199907784
        PositiveImpulse(109, 1) = 323.4614539
        PositiveImpulse(110, 0) = 2.271750154
        PositiveImpulse(110, 1) = 311.16618
        PositiveImpulse(111, 0) = 2.345940988
        PositiveImpulse(111, 1) = 299.3841422
        PositiveImpulse(112, 0) = 2.422551692
        PositiveImpulse(112, 1) = 288.0902609
        PositiveImpulse(113, 0) = 2.501665573
        PositiveImpulse(113, 1) = 277.263935
        PositiveImpulse(114, 0) = 2.583361971
        PositiveImpulse(114, 1) = 266.8836677
        PositiveImpulse(115, 0) = 2.66772816
        PositiveImpulse(115, 1) = 256.9279622
        PositiveImpulse(116, 0) = 2.754847447
        PositiveImpulse(116, 1) = 247.3780088
        PositiveImpulse(117, 0) = 2.84481504
        PositiveImpulse(117, 1) = 238.2167892
        PositiveImpulse(118, 0) = 2.937718213
        PositiveImpulse(118, 1) = 229.4254937
        PositiveImpulse(119, 0) = 3.033656141
        PositiveImpulse(119, 1) = 220.9879997
        PositiveImpulse(120, 0) = 3.132727999
        PositiveImpulse(120, 1) = 212.8890803
        PositiveImpulse(121, 0) = 3.235032962
        PositiveImpulse(121, 1) = 205.1135086
        PositiveImpulse(122, 0) = 3.340682106
        PositiveImpulse(122, 1) = 197.6469534
        PositiveImpulse(123, 0) = 3.449778573
        PositiveImpulse(123, 1) = 190.4750835
        PositiveImpulse(124, 0) = 3.562437406
        PositiveImpulse(124, 1) = 183.5871505
        PositiveImpulse(125, 0) = 3.678777615
        PositiveImpulse(125, 1) = 176.9688232
        PositiveImpulse(126, 0) = 3.798914243
        PositiveImpulse(126, 1) = 170.6093532
        PositiveImpulse(127, 0) = 3.922978201
        PositiveImpulse(127, 1) = 164.4979921
        PositiveImpulse(128, 0) = 4.0511004
        PositiveImpulse(128, 1) = 158.6230958
        PositiveImpulse(129, 0) = 4.18339985
        PositiveImpulse(129, 1) = 152.9748116
        PositiveImpulse(130, 0) = 4.32002333
        PositiveImpulse(130, 1) = 147.5441825
        PositiveImpulse(131, 0) = 4.46108985
        PositiveImpulse(131, 1) = 142.3213558
        PositiveImpulse(132, 0) = 4.60675809
        PositiveImpulse(132, 1) = 137.2982702
        PositiveImpulse(133, 0) = 4.7572264
        PositiveImpulse(133, 1) = 132.465073
        PositiveImpulse(134, 0) = 4.91257412
        PositiveImpulse(134, 1) = 127.8154943
        PositiveImpulse(135, 0) = 5.0729996
        PositiveImpulse(135, 1) = 123.3414728
        PositiveImpulse(136, 0) = 5.23866152
        PositiveImpulse(136, 1) = 119.0349472
        PositiveImpulse(137, 0) = 5.40975823
        PositiveImpulse(137, 1) = 114.8896476
        PositiveImpulse(138, 0) = 5.58640874
        PositiveImpulse(138, 1) = 110.8984084
        PositiveImpulse(139, 0) = 5.76885107
        PositiveImpulse(139, 1) = 107.0558554
        PositiveImpulse(140, 0) = 5.9572439
        PositiveImpulse(140, 1) = 103.354823
        PositiveImpulse(141, 0) = 6.15182525
        PositiveImpulse(141, 1) = 99.7908327
        PositiveImpulse(142, 0) = 6.35271413
        PositiveImpulse(142, 1) = 96.3576146
        PositiveImpulse(143, 0) = 6.56014856
        PositiveImpulse(143, 1) = 93.0497945
        PositiveImpulse(144, 0) = 6.77440623
        PositiveImpulse(144, 1) = 89.8619982
        PositiveImpulse(145, 0) = 6.99564582
        PositiveImpulse(145, 1) = 86.79046376
        PositiveImpulse(146, 0) = 7.22410535
        PositiveImpulse(146, 1) = 83.82999612
        PositiveImpulse(147, 0) = 7.46002284
        PositiveImpulse(147, 1) = 80.97629592
        PositiveImpulse(148, 0) = 7.70363631
        PositiveImpulse(148, 1) = 78.2250638
        PositiveImpulse(149, 0) = 7.95522345
        PositiveImpulse(149, 1) = 75.57235868
        PositiveImpulse(150, 0) = 8.21502228
        PositiveImpulse(150, 1) = 73.01432905
        PositiveImpulse(151, 0) = 8.48331049
        PositiveImpulse(151, 1) = 70.54721297
        PositiveImpulse(152, 0) = 8.7603261
        PositiveImpulse(152, 1) = 68.16760678
        PositiveImpulse(153, 0) = 9.04642614
        PositiveImpulse(153, 1) = 65.87201725
        PositiveImpulse(154, 0) = 9.34184863
        PositiveImpulse(154, 1) = 63.65730943
        PositiveImpulse(155, 0) = 9.6469506
        PositiveImpulse(155, 1) = 61.5202588
        PositiveImpulse(156, 0) = 9.96197007
        PositiveImpulse(156, 1) = 59.45799912
        PositiveImpulse(157, 0) = 10.28730374
        PositiveImpulse(157, 1) = 57.46766415
        PositiveImpulse(158, 0) = 10.62326897
        PositiveImpulse(158, 1) = 55.54656679
        PositiveImpulse(159, 0) = 10.97018312
        PositiveImpulse(159, 1) = 53.69201994
        PositiveImpulse(160, 0) = 11.32844289
        PositiveImpulse(160, 1) = 51.90160521
        PositiveImpulse(161, 0) = 11.69840531
        PositiveImpulse(161, 1) = 50.17290421
        PositiveImpulse(162, 0) = 12.08042741
        PositiveImpulse(162, 1) = 48.50358812
        PositiveImpulse(163, 0) = 12.47494556
        PositiveImpulse(163, 1) = 46.89141769
        PositiveImpulse(164, 0) = 12.88235646
        PositiveImpulse(164, 1) = 45.33442238
        PositiveImpulse(165, 0) = 13.30305681
        PositiveImpulse(165, 1) = 43.83045251
        PositiveImpulse(166, 0) = 13.73748298
        PositiveImpulse(166, 1) = 42.37753754
        PositiveImpulse(167, 0) = 14.18611101
        PositiveImpulse(167, 1) = 40.97388607
        PositiveImpulse(168, 0) = 14.64941694
        PositiveImpulse(168, 1) = 39.61761713
        PositiveImpulse(169, 0) = 15.12783714
        PositiveImpulse(169, 1) = 38.30720803
        PositiveImpulse(170, 0) = 15.62184765
        PositiveImpulse(170, 1) = 37.0407778
        PositiveImpulse(171, 0) = 16.13200385
        PositiveImpulse(171, 1) = 35.81680375
        PositiveImpulse(172, 0) = 16.65886112
        PositiveImpulse(172, 1) = 34.63385276
        PositiveImpulse(173, 0) = 17.20285583
        PositiveImpulse(173, 1) = 33.49040214
        PositiveImpulse(174, 0) = 17.76466237
        PositiveImpulse(174, 1) = 32.38510834
        PositiveImpulse(175, 0) = 18.34483612
        PositiveImpulse(175, 1) = 31.31644867
        PositiveImpulse(176, 0) = 18.94389279
        PositiveImpulse(176, 1) = 30.28334829
        PositiveImpulse(177, 0) = 19.56254644
        PositiveImpulse(177, 1) = 29.28437408
        PositiveImpulse(178, 0) = 20.20143179
        PositiveImpulse(178, 1) = 28.3184512
        PositiveImpulse(179, 0) = 20.86114389
        PositiveImpulse(179, 1) = 27.38432567
        PositiveImpulse(180, 0) = 21.5423968
        PositiveImpulse(180, 1) = 26.48092265
        PositiveImpulse(181, 0) = 22.24594425
        PositiveImpulse(181, 1) = 25.60725687
        PositiveImpulse(182, 0) = 22.97242096
        PositiveImpulse(182, 1) = 24.76216392
        PositiveImpulse(183, 0) = 23.72266
        PositiveImpulse(183, 1) = 23.94483767
        PositiveImpulse(184, 0) = 24.49737543
        PositiveImpulse(184, 1) = 23.15411371
        PositiveImpulse(185, 0) = 25.29736065
        PositiveImpulse(185, 1) = 22.38927548
        PositiveImpulse(186, 0) = 26.12352807
        PositiveImpulse(186, 1) = 21.64933771
        PositiveImpulse(187, 0) = 26.97663142
        PositiveImpulse(187, 1) = 20.9334047
        PositiveImpulse(188, 0) = 27.85762278
        PositiveImpulse(188, 1) = 20.24075989
        PositiveImpulse(189, 0) = 28.76737489
        PositiveImpulse(189, 1) = 19.57059715
        PositiveImpulse(190, 0) = 29.70683983
        PositiveImpulse(190, 1) = 18.92211035
        PositiveImpulse(191, 0) = 30.67696968
        PositiveImpulse(191, 1) = 18.2946725
        PositiveImpulse(192, 0) = 31.67879586
        PositiveImpulse(192, 1) = 17.68747747
        PositiveImpulse(193, 0) = 32.71334979
        PositiveImpulse(193, 1) = 17.09989827
        PositiveImpulse(194, 0) = 33.78166289
        PositiveImpulse(194, 1) = 16.53130791
        PositiveImpulse(195, 0) = 34.88488559
        PositiveImpulse(195, 1) = 15.98098983
        PositiveImpulse(196, 0) = 36.02412865
        PositiveImpulse(196, 1) = 15.44849618
        PositiveImpulse(197, 0) = 37.20058217
        PositiveImpulse(197, 1) = 14.93302083
        PositiveImpulse(198, 0) = 38.41547592
        PositiveImpulse(198, 1) = 14.4342055
        PositiveImpulse(199, 0) = 39.67
        ' The last impulse row shares its key of 39.67 with the last pressure and duration rows.
        PositiveImpulse(199, 1) = 13.95133363

        ' Only 13 rows, much coarser than the positive tables, so values between rows come from
        ' widely spaced points. The last key, 11.5, equals upperNegZ.
        ReDim PeakNegativePressure(0 To NUMNEGATIVEROWS - 1, 0 To 1)
        PeakNegativePressure(0, 0) = 0.11901                   'Range (m)
        ' The first three rows all hold 103.35, so the negative peak is flat for the smallest Z in
        ' this table before it starts to fall at row 3.
        PeakNegativePressure(0, 1) = 103.35                   'Negative Pressure (kPa)
        PeakNegativePressure(1, 0) = 0.19835
        PeakNegativePressure(1, 1) = 103.35
        PeakNegativePressure(2, 0) = 0.297525
        PeakNegativePressure(2, 1) = 103.35
        PeakNegativePressure(3, 0) = 0.3967
        PeakNegativePressure(3, 1) = 102.661
        PeakNegativePressure(4, 0) = 0.59505
        PeakNegativePressure(4, 1) = 101.972
        PeakNegativePressure(5, 0) = 0.7934
        PeakNegativePressure(5, 1) = 95.771
        PeakNegativePressure(6, 0) = 1.1901
        PeakNegativePressure(6, 1) = 75.79
        PeakNegativePressure(7, 0) = 1.5868
        PeakNegativePressure(7, 1) = 53.3975
        PeakNegativePressure(8, 0) = 1.9835
        PeakNegativePressure(8, 1) = 41.34
        PeakNegativePressure(9, 0) = 2.7769
        PeakNegativePressure(9, 1) = 26.871
        PeakNegativePressure(10, 0) = 3.967
        PeakNegativePressure(10, 1) = 18.9475
        PeakNegativePressure(11, 0) = 7.934
        PeakNegativePressure(11, 1) = 9.646
        PeakNegativePressure(12, 0) = 11.5
        PeakNegativePressure(12, 1) = 6.89

        ' Keys here differ from those of PeakNegativePressure (this table starts at 0.122977 and
        ' ends at 25.7855), so each negative table is searched over its own key set.
        ReDim NegativePhaseDuration(0 To NUMNEGATIVEROWS - 1, 0 To 1)
        NegativePhaseDuration(0, 0) = 0.122977                   'Range (m)
        NegativePhaseDuration(0, 1) = 10.725                   'Time (ms)
        NegativePhaseDuration(1, 0) = 0.15868
        NegativePhaseDuration(1, 1) = 10.725
        NegativePhaseDuration(2, 0) = 0.19835
        NegativePhaseDuration(2, 1) = 10.725
        NegativePhaseDuration(3, 0) = 0.3967
        NegativePhaseDuration(3, 1) = 11.05
        NegativePhaseDuration(4, 0) = 0.7934
        NegativePhaseDuration(4, 1) = 11.7
        NegativePhaseDuration(5, 0) = 0.99175
        NegativePhaseDuration(5, 1) = 12.35
        NegativePhaseDuration(6, 0) = 1.1901
        NegativePhaseDuration(6, 1) = 12.675
        NegativePhaseDuration(7, 0) = 1.5868
        NegativePhaseDuration(7, 1) = 13.325
        NegativePhaseDuration(8, 0) = 3.967
        ' From this row on, the scaled duration stays at 14.3, so for Z at or beyond 3.967 td_neg
        ' depends only on the charge mass through ChargeMass^(1/3).
        NegativePhaseDuration(8, 1) = 14.3
        NegativePhaseDuration(9, 0) = 5.9505
        NegativePhaseDuration(9, 1) = 14.3
        NegativePhaseDuration(10, 0) = 9.9175
        NegativePhaseDuration(10, 1) = 14.3
        NegativePhaseDuration(11, 0) = 17.8515
        NegativePhaseDuration(11, 1) = 14.3
        NegativePhaseDuration(12, 0) = 25.7855
        NegativePhaseDuration(12, 1) = 14.3

        ' Negative impulse does not fall in one direction either: it climbs to its highest value
        ' at row 2 and then falls off.
        ReDim NegativeImpulse(0 To NUMNEGATIVEROWS - 1, 0 To 1)
        NegativeImpulse(0, 0) = 0.122977                   'Range (m)
        NegativeImpulse(0, 1) = 600.119                   'Impulse (ms-kPa)
        NegativeImpulse(1, 0) = 0.19835
        NegativeImpulse(1, 1) = 635.947
        NegativeImpulse(2, 0) = 0.297525
        ' Peak of the negative impulse column (644.904). Rows on either side are lower, so Z near
        ' 0.3 gives the largest scaled negative impulse.
        NegativeImpulse(2, 1) = 644.904
        NegativeImpulse(3, 0) = 0.3967
        NegativeImpulse(3, 1) = 635.947
        NegativeImpulse(4, 0) = 0.7934
        NegativeImpulse(4, 1) = 519.506
        NegativeImpulse(5, 0) = 1.1901
        NegativeImpulse(5, 1) = 403.065
        NegativeImpulse(6, 0) = 1.5868
        NegativeImpulse(6, 1) = 322.452
        NegativeImpulse(7, 0) = 2.3802
        NegativeImpulse(7, 1) = 219.4465
        NegativeImpulse(8, 0) = 3.967
        NegativeImpulse(8, 1) = 138.8335
        NegativeImpulse(9, 0) = 7.934
        NegativeImpulse(9, 1) = 78.37375
        NegativeImpulse(10, 0) = 13.8845
        NegativeImpulse(10, 1) = 48.3678
        NegativeImpulse(11, 0) = 19.835
        NegativeImpulse(11, 1) = 35.828
        NegativeImpulse(12, 0) = 26.1822
        NegativeImpulse(12, 1) = 28.6624

        ' The Z bounds are set last and are plain numbers, not read from the tables. If a table's
        ' first or last key is changed, these bounds do not follow and have to be updated by hand.
        lowerPosZ = 0.0662
        upperPosZ = 40
        lowerNegZ = 0.119
        upperNegZ = 11.5

    End Sub

    ''' <summary>
    ''' Negative-phase duration read by CalcTriangularBlastEffects. It must be above zero for the
    ''' four-point pulse, or exactly zero together with Pr_neg for the positive-only pulse.
    ''' </summary>
    Public Property td_neg() As Double
        Get
            Return _td_neg
        End Get
        Set(ByVal Value As Double)
            _td_neg = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by CalcTriangularBlastEffects. A value below zero selects the pulse with a negative
    ''' triangle, exactly zero selects positive-only, and any positive value makes that method
    ''' return the all-zero 2×2 array.
    ''' </summary>
    Public Property Pr_neg() As Double
        Get
            Return _Pr_neg
        End Get
        Set(ByVal Value As Double)
            _Pr_neg = Value
        End Set
    End Property

    ''' <summary>
    ''' Positive-phase duration for CalcTriangularBlastEffects. Both of its non-empty cases require
    ''' this value to be greater than zero.
    ''' </summary>
    Public Property td_pos() As Double
        Get
            Return _td_pos
        End Get
        Set(ByVal Value As Double)
            _td_pos = Value
        End Set
    End Property

    ''' <summary>
    ''' Positive peak for CalcTriangularBlastEffects. It must be above zero, and it becomes the
    ''' value of the pulse at time 0.
    ''' </summary>
    Public Property Pr_pos() As Double
        Get
            Return _Pr_pos
        End Get
        Set(ByVal Value As Double)
            _Pr_pos = Value
        End Set
    End Property

    ''' <summary>
    ''' Charge weight in kilograms read by CalcBlastEffects. Setting it has no immediate effect; a
    ''' new result appears only when CalcBlastEffects is called again.
    ''' </summary>
    Public Property ChargeMass() As Double
        Get
            Return _ChargeMass
        End Get
        Set(ByVal Value As Double)
            _ChargeMass = Value
        End Set
    End Property

    ''' <summary>
    ''' Distance from the charge in metres, read by CalcBlastEffects. Divided by the cube root of
    ''' ChargeMass, it gives Z; for example, 10 m from 8 kg gives Z of about 5.
    ''' </summary>
    Public Property StandoffDistance() As Double
        Get
            Return _StandoffDistance
        End Get
        Set(ByVal Value As Double)
            _StandoffDistance = Value
        End Set
    End Property

    ''' <summary>
    ''' Result record returned by CalcBlastEffects. It is a value type, so each call hands back an
    ''' independent copy; only the Pr array inside is a reference shared with that copy. Fields that
    ''' a calculation skips keep their defaults: zero, False or Nothing.
    ''' </summary>
    Public Structure BlastParameters
        ''' <summary>
        ''' Scaled distance that was checked against the Z bounds. It is filled on every call, even
        ''' when both range checks fail, so callers can report it.
        ''' </summary>
        Dim Z As Double
        Dim Pr_pos As Double
        ''' <summary>
        ''' Positive impulse already multiplied by ChargeMass^(1/3); zero when chkPosZ is False.
        ''' </summary>
        Dim Ir_pos As Double
        Dim td_pos As Double
        ''' <summary>
        ''' Decay coefficient found by the iteration in CalcBlastEffects and used in the exponential
        ''' term of the positive pressure curve. It is zero when the positive phase was not
        ''' computed.
        ''' </summary>
        Dim theta As Double
        ''' <summary>
        ''' Negative peak taken straight from PeakNegativePressure, so it is a positive magnitude.
        ''' The curve in Pr carries the minus sign, and this sign differs from the one
        ''' CalcTriangularBlastEffects expects in the class property of the same name.
        ''' </summary>
        Dim Pr_neg As Double
        Dim Ir_neg As Double
        Dim td_neg As Double
        ''' <summary>
        ''' Time–pressure pairs: column 0 is time, column 1 is pressure. It has 32 rows when both
        ''' phases are computed, 17 when only the positive phase is, and 2 all-zero rows otherwise.
        ''' </summary>
        Dim Pr(,) As Double
        ''' <summary>
        ''' True only when Z fell within the positive bounds. Every other field except Z and
        ''' strWarnings depends on it.
        ''' </summary>
        Dim chkPosZ As Boolean
        Dim chkNegZ As Boolean
        ''' <summary>
        ''' Nothing when both checks pass. Otherwise it holds a single message: the positive-range
        ''' warning when that check fails, or the negative-range warning when only the negative
        ''' check fails.
        ''' </summary>
        Dim strWarnings As String
    End Structure

    ''' <summary>
    ''' Turns ChargeMass and StandoffDistance into a BlastParameters record: it computes Z, checks
    ''' the positive bounds, looks up and scales the positive values, solves for theta, then checks
    ''' the negative bounds and builds the pressure-time curve. The result lives only in the
    ''' returned record; no class field is changed. The suppress_warnings argument is never read, so
    ''' warnings are set whatever is passed.
    ''' </summary>
    Public Function CalcBlastEffects(Optional ByVal suppress_warnings As Boolean = False) As BlastParameters

        ' Subroutine: CalcBlastEffects
        '
        ' Description:
        '   This subroutine SHALL calculate Blast Effects (Peak Pressure and Impulse).
        '   Based on the Approach for Nominal Predictions in UFC 3-340-02, December 2008.
        '   Unlike that VBA macro, I will use the Bient Approximation for pressure decay - I
        '   Will not use the Equivalent Triangle approach.
        '   The Charge Weight will always be in TNT.
        '   Method:
        '                                                    1
        '           1)  Calculate Scaled Range,    Z  =   --------- x  Range
        '                                                     1/3
        '                                               ChargeWeight
        ' 
        '           2)  Then calculate Pressure and Impulse vs. Time data pairs.
        '
        ' Properties used by this function:
        '              ChargeMass       =  charge weight (kg) for TNT
        '              StandoffDistance =  distance to measure from blast (m)
        '
        ' Returns:
        '              BlastParameters  =  instance of structure
        '
        ' Revision History:
        '               10/06/10 - first created.
        '               11/29/10 - included user warning messages in BlastParameters Structure.
        '               04/21/11 - changed chkWarning to chkPosZ and chkNegZ; included a check
        '                          related to Pr and Ir existing or not for a given charge
        '                          weight calc.
        '               07/22/11 - changed s & d to double precision; added Z.
        '               10/04/13 - changed BlastEffects to BlastParameters.

        Dim bp As New BlastParameters
        ' s and d are each reused: s holds the theta iterate and later the negative-phase time
        ' scale factor, and d counts loop passes and later indexes the rows of Pr.
        Dim s As Double, d As Integer

        ' calculate scaled range and confirm range is within the pre-calculated table lookup values
        bp.Z = StandoffDistance / ChargeMass ^ (1 / 3)
        ' For example, 8 kg gives a cube root of about 2. At 10 m, Z is about 5, which passes both
        ' checks. At 30 m, Z is about 15, which passes this check but not the negative one. At 0.1
        ' m, Z is about 0.05, which fails here. A NaN Z makes both comparisons False.
        If bp.Z >= lowerPosZ And bp.Z <= upperPosZ Then
            bp.chkPosZ = True
            ' The lookup gets the table, key column 0, value column 1, Z and the row count. Peak
            ' pressure is stored without charge scaling, so it is used as returned.
            bp.Pr_pos = Linterp_Standard_Binary_Search(PeakPositivePressure, 0, 1, bp.Z, NUMPOSITIVEROWS)
            ' Impulse is scaled back up by ChargeMass^(1/3); the same factor is applied to the
            ' duration below and to both negative-phase time quantities.
            bp.Ir_pos = Linterp_Standard_Binary_Search(PositiveImpulse, 0, 1, bp.Z, NUMPOSITIVEROWS) * (ChargeMass ^ (1 / 3))
            bp.td_pos = Linterp_Standard_Binary_Search(PositivePhaseDuration, 0, 1, bp.Z, NUMPOSITIVEROWS) * (ChargeMass ^ (1 / 3))
            ' now estimate decay
            s = 2.5 'initial value
            ' Pass counter for the theta loop. It is checked together with the tolerance, so the
            ' loop ends after at most 51 passes even if it does not converge, and theta then takes
            ' the last iterate.
            d = 0 'initialize a counter
            Dim x As Double
            ' Each pass sets s = Pr_pos·td_pos·(x − 1 + e^−x)/(Ir_pos·x), since e^−x(x·e^x − e^x +
            ' 1) reduces to x − 1 + e^−x. A fixed point s = x therefore satisfies Ir_pos =
            ' Pr_pos·td_pos·(x − 1 + e^−x)/x², the area from 0 to td_pos under the positive curve
            ' built below.
            Do ' use Newton's Method to do a root search for the unknown variable - see UFC for more detail
                x = s
                ' Worked case: if Pr_pos·td_pos/Ir_pos = 16, the iterates run 2.5 → 10.13 → 14.42
                ' → 14.89 → 14.93. The last step changes by about 0.24 percent, under EPSILON, so
                ' theta ≈ 14.93. Check: (14.93 − 1)/14.93² ≈ 0.0625 = 1/16.
                s = bp.Pr_pos * bp.td_pos * Math.Exp(-x) * (x * Math.Exp(x) - Math.Exp(x) + 1) / bp.Ir_pos / x
                ' Counting before the test means the bound d > 50 is reached on the 51st pass, not
                ' the 50th.
                d = d + 1 'increment the counter before checking if too many trials, or if the answer has converged
            Loop Until Math.Abs((s - x) / x) < EPSILON Or d > 50
            ' theta is stored whether the loop converged or hit the pass limit; nothing records
            ' which of the two happened.
            bp.theta = s
        Else
            ' When the positive check fails, the positive values, Ir_pos, td_pos and theta stay at
            ' zero, and the negative check below is skipped as well, because it also requires
            ' chkPosZ.
            bp.chkPosZ = False
            ' The bounds are turned back into metres by multiplying by the cube root of the
            ' charge, then formatted with one decimal ("n1") in the current culture. For 8 kg this
            ' reads 0.1 m and 80.0 m. With a zero charge, both numbers print as 0.0.
            bp.strWarnings = "Range for this TNT charge weight should be between " & CStr((lowerPosZ * ChargeMass ^ (1 / 3)).ToString("n1")) & " m and " & CStr((upperPosZ * ChargeMass ^ (1 / 3)).ToString("n1")) & " m."
        End If

        ' Requires the positive check to have passed as well as the Z bounds, so the negative
        ' phase is never computed on its own.
        If bp.Z >= lowerNegZ And bp.Z <= upperNegZ And bp.chkPosZ Then
            bp.chkNegZ = True
            ' Taken as the positive magnitude stored in the table; the negative sign appears only
            ' in the Pr curve values.
            bp.Pr_neg = Linterp_Standard_Binary_Search(PeakNegativePressure, 0, 1, bp.Z, NUMNEGATIVEROWS)
            bp.Ir_neg = Linterp_Standard_Binary_Search(NegativeImpulse, 0, 1, bp.Z, NUMNEGATIVEROWS) * (ChargeMass ^ (1 / 3))
            ' For Z at or beyond 3.967, the table gives 14.3, so for 1 kg td_neg is 14.3 and for 8
            ' kg about 28.6.
            bp.td_neg = Linterp_Standard_Binary_Search(NegativePhaseDuration, 0, 1, bp.Z, NUMNEGATIVEROWS) * (ChargeMass ^ (1 / 3))
        Else
            ' With 8 kg the negative warning gives 0.2 m and 23.0 m, i.e. 0.119 and 11.5 times a
            ' cube root of about 2.
            bp.chkNegZ = False
            ' strWarnings is assigned here only when the positive check passed, so a failed
            ' positive check keeps its own message.
            If bp.chkPosZ Then bp.strWarnings = "Range to predict negative phase for this TNT charge weight should be in the range of " & CStr((lowerNegZ * ChargeMass ^ (1 / 3)).ToString("n1")) & " m and " & CStr((upperNegZ * ChargeMass ^ (1 / 3)).ToString("n1")) & " m."
        End If

        ' Picks the curve size: 32 rows when both phases are valid, 17 for positive only, and an
        ' all-zero 2×2 array when the positive check failed.
        If bp.chkPosZ And bp.chkNegZ Then
            ' Rows 0–15 hold the positive phase and rows 16–31 the negative phase. Row 15 ends the
            ' positive phase with zero pressure at td_pos and is where the negative times start.
            ReDim bp.Pr(0 To 31, 0 To 1)
            ' Set the positive and negative phases. (Shock Front, Impulse, Time) to an array
            ' Calculate the Shock Front Over Pressure Duration in 15 equal steps, starting at 0 (16 data points for positive and another 16 for negative)
            ' Release phase (after cross over point)  Tp = Timepoint, Tm = timepoint
            For d = 0 To 15
                ' Sixteen evenly spaced times from 0 to td_pos in steps of td_pos/15. With td_pos
                ' = 3, the times are 0, 0.2, 0.4, … up to 3.
                bp.Pr(d, 0) = d / 15 * bp.td_pos
                ' Pressure Pr_pos·(1 − t/td_pos)·e^(−theta·t/td_pos). It equals Pr_pos at t = 0
                ' and exactly zero at row 15, and theta makes its area up to td_pos match Ir_pos.
                bp.Pr(d, 1) = bp.Pr_pos * (1 - bp.Pr(d, 0) / bp.td_pos) * Math.Exp(-bp.Pr(d, 0) * bp.theta / bp.td_pos)
            Next d
            ' Loading phase (before cross over) (See eqn B-4 of ATG 1100-3)
            ' The charge is assumed to be standard TNT
            s = bp.Ir_neg / (bp.Pr_neg * 9 * bp.td_neg ^ 2 * (3 * bp.td_neg ^ 2 - 8 * bp.td_neg ^ 2 + 6 * bp.td_neg ^ 2) / (16 * bp.td_neg ^ 3))
            ' Set the Negative Phase Overpressure  curve
            For d = 16 To 31
                ' Times continue from td_pos in steps of td_neg/15, so row 30 sits at td_pos +
                ' td_neg and row 31 one step beyond. The factor s computed just above reduces to
                ' 16·Ir_neg/(9·Pr_neg·td_neg), because 3 − 8 + 6 = 1. Example: Pr_neg 18.9475,
                ' Ir_neg 138.8335 and td_neg 14.3 give s ≈ 0.911.
                bp.Pr(d, 0) = bp.Pr(15, 0) + (d - 15) / 15 * bp.td_neg
                ' With u = (t − td_pos)·s/td_neg = (d − 15)·s/15, the value is −Pr_neg·(27/4)·u·(1
                ' − u)². Since u·(1 − u)² peaks at 4/27 when u = 1/3, the lowest point is exactly
                ' −Pr_neg. Example: s ≈ 0.911 reaches u = 1/3 near row 20.
                bp.Pr(d, 1) = -bp.Pr_neg * 27 / 4 * ((bp.Pr(d, 0) - bp.Pr(15, 0)) * s / bp.td_neg) * (1 - (bp.Pr(d, 0) - bp.Pr(15, 0)) * s / bp.td_neg) ^ 2
            Next d
            ' Row 30 is forced to zero whatever the cubic gives there (u = s at that row). Row 31
            ' is left as computed; with s ≈ 0.911 it is u ≈ 0.972, about −0.005·Pr_neg.
            bp.Pr(30, 1) = 0
        ElseIf bp.chkPosZ And Not bp.chkNegZ Then
            ' Rows 0–15 are filled exactly as in the two-phase case. Row 16 is never written, so
            ' it stays (0, 0) after the positive curve ends at td_pos.
            ReDim bp.Pr(0 To 16, 0 To 1)
            For d = 0 To 15
                bp.Pr(d, 0) = d / 15 * bp.td_pos
                bp.Pr(d, 1) = bp.Pr_pos * (1 - bp.Pr(d, 0) / bp.td_pos) * Math.Exp(-bp.Pr(d, 0) * bp.theta / bp.td_pos)
            Next d
        Else
            ' The array is reset to two all-zero rows so callers always get a non-empty array,
            ' even when no curve exists.
            ReDim bp.Pr(0 To 1, 0 To 1)
        End If

        ' Z, both check flags and the warning are always set here. Whether the other fields are
        ' meaningful depends on chkPosZ and chkNegZ.
        Return bp

    End Function

    ''' <summary>
    ''' Builds a simple piecewise-linear pulse from the Pr_pos, td_pos, Pr_neg and td_neg
    ''' properties, not from a BlastParameters result, so those properties have to be set
    ''' beforehand. It has no other link to CalcBlastEffects.
    ''' </summary>
    Public Function CalcTriangularBlastEffects() As Double(,)

        ' Function: CalcTriangularBlastEffects
        '
        ' Description:
        '   This function SHALL return a double array for triangular pulse of positive and negative phases.
        '
        ' Revision History:
        '               03/06/12 - first created.

        Dim Pr(0 To 1, 0 To 1) As Double

        ' The four-point pulse needs a positive peak and duration, a negative (below zero) Pr_neg,
        ' and a positive td_neg. Any combination other than this one or the exact-zero case below
        ' leaves the initial all-zero 2×2 array.
        If Pr_pos > 0 And td_pos > 0 And Pr_neg < 0 And td_neg > 0 Then
            ' Five rows are allocated and rows 0–3 are filled. Row 4 stays (0, 0), so the returned
            ' array ends with a point back at time zero.
            ReDim Pr(0 To 4, 0 To 1)
            Pr(0, 0) = 0
            Pr(0, 1) = Pr_pos
            Pr(1, 0) = td_pos
            Pr(1, 1) = 0
            ' The negative peak sits halfway through the negative phase. Example: Pr_pos 100,
            ' td_pos 2, Pr_neg −10, td_neg 10 gives points (0, 100), (2, 0), (7, −10), (12, 0),
            ' then (0, 0).
            Pr(2, 0) = td_pos + 0.5 * td_neg
            Pr(2, 1) = Pr_neg
            Pr(3, 0) = td_pos + td_neg
            Pr(3, 1) = 0
        ElseIf Pr_pos > 0 And td_pos > 0 And Pr_neg = 0 And td_neg = 0 Then
            ' Positive-only case, which needs Pr_neg and td_neg to be exactly zero. Three rows are
            ' allocated; row 2 is never written and stays (0, 0) after the two points (0, Pr_pos)
            ' and (td_pos, 0).
            ReDim Pr(0 To 2, 0 To 1)
            Pr(0, 0) = 0
            Pr(0, 1) = Pr_pos
            Pr(1, 0) = td_pos
            Pr(1, 1) = 0
        End If

        ' Returns the 2×2, 3×2 or 5×2 array depending on the branch taken. Callers can tell the
        ' cases apart only by row count or by checking the values.
        Return Pr

    End Function

End Class
