Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("前缀")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("词根")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("后缀")
        Dim TreeNode142 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("词缀", New System.Windows.Forms.TreeNode() {TreeNode39, TreeNode40, TreeNode41})
        Dim TreeNode538 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("析分单词")
        Dim TreeNode539 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("石化产品")
        Dim TreeNode540 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("石油开采")
        Dim TreeNode541 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("石化", New System.Windows.Forms.TreeNode() {TreeNode539, TreeNode540})
        Dim TreeNode542 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("采矿")
        Dim TreeNode543 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("矿物")
        Dim TreeNode544 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("煤矿")
        Dim TreeNode545 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode546 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("矿业", New System.Windows.Forms.TreeNode() {TreeNode542, TreeNode543, TreeNode544, TreeNode545})
        Dim TreeNode547 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("冶金")
        Dim TreeNode548 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("机械", New System.Windows.Forms.TreeNode() {TreeNode547})
        Dim TreeNode549 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("化学纤维")
        Dim TreeNode550 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般纺织品")
        Dim TreeNode551 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("服装")
        Dim TreeNode552 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("妆饰品")
        Dim TreeNode553 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode554 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("纺织品", New System.Windows.Forms.TreeNode() {TreeNode549, TreeNode550, TreeNode551, TreeNode552, TreeNode553})
        Dim TreeNode555 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("耕作")
        Dim TreeNode556 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("农牧产品")
        Dim TreeNode557 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("农牧场")
        Dim TreeNode558 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("农作物")
        Dim TreeNode559 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode560 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("农业", New System.Windows.Forms.TreeNode() {TreeNode555, TreeNode556, TreeNode557, TreeNode558, TreeNode559})
        Dim TreeNode561 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工农类", New System.Windows.Forms.TreeNode() {TreeNode541, TreeNode546, TreeNode548, TreeNode554, TreeNode560})
        Dim TreeNode562 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("报纸")
        Dim TreeNode563 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("报刊", New System.Windows.Forms.TreeNode() {TreeNode562})
        Dim TreeNode564 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("放映")
        Dim TreeNode565 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode566 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电影", New System.Windows.Forms.TreeNode() {TreeNode564, TreeNode565})
        Dim TreeNode567 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电视")
        Dim TreeNode568 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("广播")
        Dim TreeNode569 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("节目制作")
        Dim TreeNode570 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode571 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("广电", New System.Windows.Forms.TreeNode() {TreeNode567, TreeNode568, TreeNode569, TreeNode570})
        Dim TreeNode572 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("出版")
        Dim TreeNode573 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("图书馆")
        Dim TreeNode574 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("图书出版", New System.Windows.Forms.TreeNode() {TreeNode572, TreeNode573})
        Dim TreeNode575 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电话")
        Dim TreeNode576 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电报")
        Dim TreeNode577 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("邮局")
        Dim TreeNode578 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电讯", New System.Windows.Forms.TreeNode() {TreeNode575, TreeNode576, TreeNode577})
        Dim TreeNode579 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("传媒类", New System.Windows.Forms.TreeNode() {TreeNode563, TreeNode566, TreeNode571, TreeNode574, TreeNode578})
        Dim TreeNode580 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("城市交通")
        Dim TreeNode581 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("街区")
        Dim TreeNode582 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("市政")
        Dim TreeNode583 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("居民")
        Dim TreeNode584 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode585 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("城市", New System.Windows.Forms.TreeNode() {TreeNode580, TreeNode581, TreeNode582, TreeNode583, TreeNode584})
        Dim TreeNode586 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("地图测绘")
        Dim TreeNode587 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("方位")
        Dim TreeNode588 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("地理技术", New System.Windows.Forms.TreeNode() {TreeNode586, TreeNode587})
        Dim TreeNode589 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("海洋")
        Dim TreeNode590 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("河流")
        Dim TreeNode591 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("山脉")
        Dim TreeNode592 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("山河", New System.Windows.Forms.TreeNode() {TreeNode589, TreeNode590, TreeNode591})
        Dim TreeNode593 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("建筑物")
        Dim TreeNode594 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("卫生间")
        Dim TreeNode595 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("建筑", New System.Windows.Forms.TreeNode() {TreeNode593, TreeNode594})
        Dim TreeNode596 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("气象")
        Dim TreeNode597 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode598 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它", New System.Windows.Forms.TreeNode() {TreeNode596, TreeNode597})
        Dim TreeNode599 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("地理类", New System.Windows.Forms.TreeNode() {TreeNode585, TreeNode588, TreeNode592, TreeNode595, TreeNode598})
        Dim TreeNode600 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("身体")
        Dim TreeNode601 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("手")
        Dim TreeNode602 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("头")
        Dim TreeNode603 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("腿")
        Dim TreeNode604 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("人", New System.Windows.Forms.TreeNode() {TreeNode600, TreeNode601, TreeNode602, TreeNode603})
        Dim TreeNode605 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("哺乳动物")
        Dim TreeNode606 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("家畜")
        Dim TreeNode607 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("家禽")
        Dim TreeNode608 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("甲壳动物")
        Dim TreeNode609 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("昆虫")
        Dim TreeNode610 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("爬行和两栖")
        Dim TreeNode611 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("禽鸟")
        Dim TreeNode612 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("蠕虫")
        Dim TreeNode613 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("动物", New System.Windows.Forms.TreeNode() {TreeNode605, TreeNode606, TreeNode607, TreeNode608, TreeNode609, TreeNode610, TreeNode611, TreeNode612})
        Dim TreeNode614 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("花卉")
        Dim TreeNode615 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("蔬菜")
        Dim TreeNode616 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("树")
        Dim TreeNode617 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("水果")
        Dim TreeNode618 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("植物", New System.Windows.Forms.TreeNode() {TreeNode614, TreeNode615, TreeNode616, TreeNode617})
        Dim TreeNode619 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("生物类", New System.Windows.Forms.TreeNode() {TreeNode604, TreeNode613, TreeNode618})
        Dim TreeNode620 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("园艺工具")
        Dim TreeNode621 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("农机设备")
        Dim TreeNode622 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("农林工具", New System.Windows.Forms.TreeNode() {TreeNode620, TreeNode621})
        Dim TreeNode623 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("建筑机械")
        Dim TreeNode624 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("建筑工具")
        Dim TreeNode625 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("建材")
        Dim TreeNode626 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("木工工具")
        Dim TreeNode627 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("装修工具")
        Dim TreeNode628 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode629 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("建筑器具", New System.Windows.Forms.TreeNode() {TreeNode623, TreeNode624, TreeNode625, TreeNode626, TreeNode627, TreeNode628})
        Dim TreeNode630 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("办公用品")
        Dim TreeNode631 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("教具和文具")
        Dim TreeNode632 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("文教用品", New System.Windows.Forms.TreeNode() {TreeNode630, TreeNode631})
        Dim TreeNode633 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电器用品")
        Dim TreeNode634 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("五金工具")
        Dim TreeNode635 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它工具")
        Dim TreeNode636 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电器五金", New System.Windows.Forms.TreeNode() {TreeNode633, TreeNode634, TreeNode635})
        Dim TreeNode637 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("餐具")
        Dim TreeNode638 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("炊具")
        Dim TreeNode639 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("日用品")
        Dim TreeNode640 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("生活器具", New System.Windows.Forms.TreeNode() {TreeNode637, TreeNode638, TreeNode639})
        Dim TreeNode641 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("器具类", New System.Windows.Forms.TreeNode() {TreeNode622, TreeNode629, TreeNode632, TreeNode636, TreeNode640})
        Dim TreeNode642 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般职业")
        Dim TreeNode643 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("表演艺术")
        Dim TreeNode644 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("财会")
        Dim TreeNode645 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("传播")
        Dim TreeNode646 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("法律")
        Dim TreeNode647 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("服务")
        Dim TreeNode648 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工程")
        Dim TreeNode649 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理")
        Dim TreeNode650 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电脑")
        Dim TreeNode651 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("技工")
        Dim TreeNode652 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("教工")
        Dim TreeNode653 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("科研人员")
        Dim TreeNode654 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("市场营销")
        Dim TreeNode655 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("医卫")
        Dim TreeNode656 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("职业", New System.Windows.Forms.TreeNode() {TreeNode642, TreeNode643, TreeNode644, TreeNode645, TreeNode646, TreeNode647, TreeNode648, TreeNode649, TreeNode650, TreeNode651, TreeNode652, TreeNode653, TreeNode654, TreeNode655})
        Dim TreeNode657 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("劳动力")
        Dim TreeNode658 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("劳动条件")
        Dim TreeNode659 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("劳工冲突")
        Dim TreeNode660 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("劳动", New System.Windows.Forms.TreeNode() {TreeNode657, TreeNode658, TreeNode659})
        Dim TreeNode661 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode662 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇", New System.Windows.Forms.TreeNode() {TreeNode661})
        Dim TreeNode663 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("工作类", New System.Windows.Forms.TreeNode() {TreeNode656, TreeNode660, TreeNode662})
        Dim TreeNode664 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("乘机旅行")
        Dim TreeNode665 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("飞机结构")
        Dim TreeNode666 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("各类飞机")
        Dim TreeNode667 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("航空港")
        Dim TreeNode668 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("民用航空")
        Dim TreeNode669 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("航天")
        Dim TreeNode670 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode671 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("航空", New System.Windows.Forms.TreeNode() {TreeNode664, TreeNode665, TreeNode666, TreeNode667, TreeNode668, TreeNode669, TreeNode670})
        Dim TreeNode672 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("船类")
        Dim TreeNode673 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("船帆")
        Dim TreeNode674 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("船结构")
        Dim TreeNode675 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode676 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("航海", New System.Windows.Forms.TreeNode() {TreeNode672, TreeNode673, TreeNode674, TreeNode675})
        Dim TreeNode677 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("道路安全")
        Dim TreeNode678 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("障碍")
        Dim TreeNode679 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("事故")
        Dim TreeNode680 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("铁路")
        Dim TreeNode681 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode682 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("道路", New System.Windows.Forms.TreeNode() {TreeNode677, TreeNode678, TreeNode679, TreeNode680, TreeNode681})
        Dim TreeNode683 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("公共汽车")
        Dim TreeNode684 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车电气")
        Dim TreeNode685 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车结构")
        Dim TreeNode686 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车驾驶")
        Dim TreeNode687 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车保养")
        Dim TreeNode688 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车维修")
        Dim TreeNode689 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode690 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车运输", New System.Windows.Forms.TreeNode() {TreeNode683, TreeNode684, TreeNode685, TreeNode686, TreeNode687, TreeNode688, TreeNode689})
        Dim TreeNode691 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("构造")
        Dim TreeNode692 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("维修")
        Dim TreeNode693 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode694 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("自行车", New System.Windows.Forms.TreeNode() {TreeNode691, TreeNode692, TreeNode693})
        Dim TreeNode695 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("机车")
        Dim TreeNode696 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("火车站")
        Dim TreeNode697 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("铁路车辆")
        Dim TreeNode698 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("铁路线路")
        Dim TreeNode699 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("铁路系统", New System.Windows.Forms.TreeNode() {TreeNode695, TreeNode696, TreeNode697, TreeNode698})
        Dim TreeNode700 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("交通类", New System.Windows.Forms.TreeNode() {TreeNode671, TreeNode676, TreeNode682, TreeNode690, TreeNode694, TreeNode699})
        Dim TreeNode701 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("星座和星")
        Dim TreeNode702 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode703 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("宇宙", New System.Windows.Forms.TreeNode() {TreeNode701, TreeNode702})
        Dim TreeNode704 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode705 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("计算机", New System.Windows.Forms.TreeNode() {TreeNode704})
        Dim TreeNode706 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("磁学")
        Dim TreeNode707 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("电学")
        Dim TreeNode708 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("光学")
        Dim TreeNode709 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("力学")
        Dim TreeNode710 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("核能")
        Dim TreeNode711 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("物理", New System.Windows.Forms.TreeNode() {TreeNode706, TreeNode707, TreeNode708, TreeNode709, TreeNode710})
        Dim TreeNode712 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数学基础")
        Dim TreeNode713 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数学几何")
        Dim TreeNode714 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数学", New System.Windows.Forms.TreeNode() {TreeNode712, TreeNode713})
        Dim TreeNode715 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("化合")
        Dim TreeNode716 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("化合物")
        Dim TreeNode717 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("元素")
        Dim TreeNode718 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("化学反应")
        Dim TreeNode719 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("实验器材")
        Dim TreeNode720 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("化学", New System.Windows.Forms.TreeNode() {TreeNode715, TreeNode716, TreeNode717, TreeNode718, TreeNode719})
        Dim TreeNode721 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般科目")
        Dim TreeNode722 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("学校")
        Dim TreeNode723 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode724 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("设施", New System.Windows.Forms.TreeNode() {TreeNode721, TreeNode722, TreeNode723})
        Dim TreeNode725 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("科教类", New System.Windows.Forms.TreeNode() {TreeNode703, TreeNode705, TreeNode711, TreeNode714, TreeNode720, TreeNode724})
        Dim TreeNode726 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("保险")
        Dim TreeNode727 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("税")
        Dim TreeNode728 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("保险和税", New System.Windows.Forms.TreeNode() {TreeNode726, TreeNode727})
        Dim TreeNode729 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("国家货币")
        Dim TreeNode730 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般术语")
        Dim TreeNode731 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("货币", New System.Windows.Forms.TreeNode() {TreeNode729, TreeNode730})
        Dim TreeNode732 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("信贷")
        Dim TreeNode733 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("会计结算")
        Dim TreeNode734 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode735 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("支付", New System.Windows.Forms.TreeNode() {TreeNode732, TreeNode733, TreeNode734})
        Dim TreeNode736 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("金融类", New System.Windows.Forms.TreeNode() {TreeNode728, TreeNode731, TreeNode735})
        Dim TreeNode737 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("汽车品牌")
        Dim TreeNode738 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("品牌", New System.Windows.Forms.TreeNode() {TreeNode737})
        Dim TreeNode739 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("耗费")
        Dim TreeNode740 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("消费", New System.Windows.Forms.TreeNode() {TreeNode739})
        Dim TreeNode741 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("利润")
        Dim TreeNode742 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("价格")
        Dim TreeNode743 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("市场")
        Dim TreeNode744 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("资本")
        Dim TreeNode745 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("组织管理")
        Dim TreeNode746 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般术语")
        Dim TreeNode747 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode748 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("生产", New System.Windows.Forms.TreeNode() {TreeNode741, TreeNode742, TreeNode743, TreeNode744, TreeNode745, TreeNode746, TreeNode747})
        Dim TreeNode749 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode750 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管理", New System.Windows.Forms.TreeNode() {TreeNode749})
        Dim TreeNode751 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("经济类", New System.Windows.Forms.TreeNode() {TreeNode738, TreeNode740, TreeNode748, TreeNode750})
        Dim TreeNode752 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("疾病")
        Dim TreeNode753 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("手术")
        Dim TreeNode754 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("医院")
        Dim TreeNode755 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode756 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("医卫", New System.Windows.Forms.TreeNode() {TreeNode752, TreeNode753, TreeNode754, TreeNode755})
        Dim TreeNode757 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("计划生育")
        Dim TreeNode758 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("家庭")
        Dim TreeNode759 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("人口")
        Dim TreeNode760 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("人口普查")
        Dim TreeNode761 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("家庭计划", New System.Windows.Forms.TreeNode() {TreeNode757, TreeNode758, TreeNode759, TreeNode760})
        Dim TreeNode762 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("父母和子女")
        Dim TreeNode763 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("家族")
        Dim TreeNode764 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它亲属")
        Dim TreeNode765 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("亲属关系", New System.Windows.Forms.TreeNode() {TreeNode762, TreeNode763, TreeNode764})
        Dim TreeNode766 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("厨房")
        Dim TreeNode767 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("厨艺")
        Dim TreeNode768 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("餐馆")
        Dim TreeNode769 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("中餐菜肴")
        Dim TreeNode770 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("日韩菜肴")
        Dim TreeNode771 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("通用菜肴")
        Dim TreeNode772 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("餐类")
        Dim TreeNode773 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("常用食品")
        Dim TreeNode774 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("冷饮")
        Dim TreeNode775 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("糖与蜜饯")
        Dim TreeNode776 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("调味品")
        Dim TreeNode777 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("西餐与酒")
        Dim TreeNode778 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("饮料")
        Dim TreeNode779 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它小吃")
        Dim TreeNode780 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode781 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("饮食", New System.Windows.Forms.TreeNode() {TreeNode766, TreeNode767, TreeNode768, TreeNode769, TreeNode770, TreeNode771, TreeNode772, TreeNode773, TreeNode774, TreeNode775, TreeNode776, TreeNode777, TreeNode778, TreeNode779, TreeNode780})
        Dim TreeNode782 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("生活类", New System.Windows.Forms.TreeNode() {TreeNode756, TreeNode761, TreeNode765, TreeNode781})
        Dim TreeNode783 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("球")
        Dim TreeNode784 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("网球")
        Dim TreeNode785 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("足球")
        Dim TreeNode786 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode787 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("球类", New System.Windows.Forms.TreeNode() {TreeNode783, TreeNode784, TreeNode785, TreeNode786})
        Dim TreeNode788 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("竞技")
        Dim TreeNode789 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("空手道")
        Dim TreeNode790 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("拳击")
        Dim TreeNode791 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("柔道")
        Dim TreeNode792 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("跆拳道")
        Dim TreeNode793 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("摔跤")
        Dim TreeNode794 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode795 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("搏技", New System.Windows.Forms.TreeNode() {TreeNode788, TreeNode789, TreeNode790, TreeNode791, TreeNode792, TreeNode793, TreeNode794})
        Dim TreeNode796 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("车类运动")
        Dim TreeNode797 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("赛马")
        Dim TreeNode798 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("车马运动", New System.Windows.Forms.TreeNode() {TreeNode796, TreeNode797})
        Dim TreeNode799 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("水上运动")
        Dim TreeNode800 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("游泳")
        Dim TreeNode801 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("与水相关", New System.Windows.Forms.TreeNode() {TreeNode799, TreeNode800})
        Dim TreeNode802 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("体育项目")
        Dim TreeNode803 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode804 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它", New System.Windows.Forms.TreeNode() {TreeNode802, TreeNode803})
        Dim TreeNode805 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("体育类", New System.Windows.Forms.TreeNode() {TreeNode787, TreeNode795, TreeNode798, TreeNode801, TreeNode804})
        Dim TreeNode806 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("舞蹈")
        Dim TreeNode807 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("剧场")
        Dim TreeNode808 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("剧目")
        Dim TreeNode809 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("排演")
        Dim TreeNode810 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("演出")
        Dim TreeNode811 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("艺术", New System.Windows.Forms.TreeNode() {TreeNode806, TreeNode807, TreeNode808, TreeNode809, TreeNode810})
        Dim TreeNode812 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("打击乐器")
        Dim TreeNode813 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("管乐器")
        Dim TreeNode814 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("击键乐器")
        Dim TreeNode815 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("弦乐器")
        Dim TreeNode816 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("音乐形式")
        Dim TreeNode817 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode818 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("音乐", New System.Windows.Forms.TreeNode() {TreeNode812, TreeNode813, TreeNode814, TreeNode815, TreeNode816, TreeNode817})
        Dim TreeNode819 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("雕塑")
        Dim TreeNode820 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("绘画")
        Dim TreeNode821 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("美术", New System.Windows.Forms.TreeNode() {TreeNode819, TreeNode820})
        Dim TreeNode822 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode823 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("文学", New System.Windows.Forms.TreeNode() {TreeNode822})
        Dim TreeNode824 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("文艺类", New System.Windows.Forms.TreeNode() {TreeNode811, TreeNode818, TreeNode821, TreeNode823})
        Dim TreeNode825 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("旅馆")
        Dim TreeNode826 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("乘船或飞机")
        Dim TreeNode827 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("乘火车")
        Dim TreeNode828 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("行李")
        Dim TreeNode829 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("住宿")
        Dim TreeNode830 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode831 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("旅行", New System.Windows.Forms.TreeNode() {TreeNode825, TreeNode826, TreeNode827, TreeNode828, TreeNode829, TreeNode830})
        Dim TreeNode832 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("儿童游戏")
        Dim TreeNode833 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("牌类")
        Dim TreeNode834 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("室内游戏")
        Dim TreeNode835 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("象棋和西洋跳棋")
        Dim TreeNode836 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它游戏")
        Dim TreeNode837 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("游戏", New System.Windows.Forms.TreeNode() {TreeNode832, TreeNode833, TreeNode834, TreeNode835, TreeNode836})
        Dim TreeNode838 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("马戏")
        Dim TreeNode839 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("游乐场")
        Dim TreeNode840 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它娱乐")
        Dim TreeNode841 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("娱乐", New System.Windows.Forms.TreeNode() {TreeNode838, TreeNode839, TreeNode840})
        Dim TreeNode842 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("摄影器材")
        Dim TreeNode843 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("显影")
        Dim TreeNode844 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode845 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("摄影", New System.Windows.Forms.TreeNode() {TreeNode842, TreeNode843, TreeNode844})
        Dim TreeNode846 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("休闲类", New System.Windows.Forms.TreeNode() {TreeNode831, TreeNode837, TreeNode841, TreeNode845})
        Dim TreeNode847 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("初步调查")
        Dim TreeNode848 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("法院")
        Dim TreeNode849 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("诉讼程序")
        Dim TreeNode850 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("违法")
        Dim TreeNode851 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("刑罚")
        Dim TreeNode852 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它词汇")
        Dim TreeNode853 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一般词汇")
        Dim TreeNode854 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("法律", New System.Windows.Forms.TreeNode() {TreeNode847, TreeNode848, TreeNode849, TreeNode850, TreeNode851, TreeNode852, TreeNode853})
        Dim TreeNode855 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("国际关系")
        Dim TreeNode856 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("和平共处")
        Dim TreeNode857 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("关系", New System.Windows.Forms.TreeNode() {TreeNode855, TreeNode856})
        Dim TreeNode858 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("会")
        Dim TreeNode859 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("议程")
        Dim TreeNode860 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("与会者")
        Dim TreeNode861 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("会议", New System.Windows.Forms.TreeNode() {TreeNode858, TreeNode859, TreeNode860})
        Dim TreeNode862 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("美海军陆战队")
        Dim TreeNode863 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("美军海军")
        Dim TreeNode864 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("美军空军")
        Dim TreeNode865 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("美军陆军")
        Dim TreeNode866 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英海军陆战队")
        Dim TreeNode867 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英军海军")
        Dim TreeNode868 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英军空军")
        Dim TreeNode869 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英军陆军")
        Dim TreeNode870 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英美军衔", New System.Windows.Forms.TreeNode() {TreeNode862, TreeNode863, TreeNode864, TreeNode865, TreeNode866, TreeNode867, TreeNode868, TreeNode869})
        Dim TreeNode871 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("外交机构")
        Dim TreeNode872 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("外交人员")
        Dim TreeNode873 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("外交事务")
        Dim TreeNode874 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("外事活动")
        Dim TreeNode875 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("外交", New System.Windows.Forms.TreeNode() {TreeNode871, TreeNode872, TreeNode873, TreeNode874})
        Dim TreeNode876 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("冥世")
        Dim TreeNode877 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("祈祷")
        Dim TreeNode878 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("圣事")
        Dim TreeNode879 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("圣书")
        Dim TreeNode880 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("宗教场所")
        Dim TreeNode881 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("宗教类别")
        Dim TreeNode882 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("宗教意识")
        Dim TreeNode883 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("神职人员")
        Dim TreeNode884 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("宗教节日")
        Dim TreeNode885 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("宗教", New System.Windows.Forms.TreeNode() {TreeNode876, TreeNode877, TreeNode878, TreeNode879, TreeNode880, TreeNode881, TreeNode882, TreeNode883, TreeNode884})
        Dim TreeNode886 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("部门")
        Dim TreeNode887 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("政府机关")
        Dim TreeNode888 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("国际组织")
        Dim TreeNode889 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("世贸组织")
        Dim TreeNode890 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("世界民族")
        Dim TreeNode891 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("联合国")
        Dim TreeNode892 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("组织", New System.Windows.Forms.TreeNode() {TreeNode886, TreeNode887, TreeNode888, TreeNode889, TreeNode890, TreeNode891})
        Dim TreeNode893 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("政法类", New System.Windows.Forms.TreeNode() {TreeNode854, TreeNode857, TreeNode861, TreeNode870, TreeNode875, TreeNode885, TreeNode892})
        Dim TreeNode894 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("星期")
        Dim TreeNode895 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("月份")
        Dim TreeNode896 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("日期", New System.Windows.Forms.TreeNode() {TreeNode894, TreeNode895})
        Dim TreeNode897 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("序数")
        Dim TreeNode898 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("基数")
        Dim TreeNode899 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数字", New System.Windows.Forms.TreeNode() {TreeNode897, TreeNode898})
        Dim TreeNode900 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("颜色")
        Dim TreeNode901 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("颜色", New System.Windows.Forms.TreeNode() {TreeNode900})
        Dim TreeNode902 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("其它类", New System.Windows.Forms.TreeNode() {TreeNode896, TreeNode899, TreeNode901})
        Dim TreeNode903 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("分类单词", New System.Windows.Forms.TreeNode() {TreeNode561, TreeNode579, TreeNode599, TreeNode619, TreeNode641, TreeNode663, TreeNode700, TreeNode725, TreeNode736, TreeNode751, TreeNode782, TreeNode805, TreeNode824, TreeNode846, TreeNode893, TreeNode902})
        Dim TreeNode904 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("全部")
        Dim TreeNode905 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("小学英语")
        Dim TreeNode906 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("初中英语")
        Dim TreeNode907 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第一册")
        Dim TreeNode908 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第二册")
        Dim TreeNode909 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第三册")
        Dim TreeNode910 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第四册")
        Dim TreeNode911 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新概念英语", New System.Windows.Forms.TreeNode() {TreeNode907, TreeNode908, TreeNode909, TreeNode910})
        Dim TreeNode912 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("高考英语")
        Dim TreeNode913 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("自考英语")
        Dim TreeNode914 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("大学英语四级")
        Dim TreeNode915 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("大学英语六级")
        Dim TreeNode916 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("A类")
        Dim TreeNode917 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("B类")
        Dim TreeNode918 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("C类")
        Dim TreeNode919 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("职称英语", New System.Windows.Forms.TreeNode() {TreeNode916, TreeNode917, TreeNode918})
        Dim TreeNode920 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("研究生考试英语")
        Dim TreeNode921 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("雅思英语")
        Dim TreeNode922 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("托福英语")
        Dim TreeNode923 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MBA英语")
        Dim TreeNode924 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GRE英语")
        Dim TreeNode925 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("专业英语")
        Dim TreeNode926 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("综合单词", New System.Windows.Forms.TreeNode() {TreeNode904, TreeNode905, TreeNode906, TreeNode911, TreeNode912, TreeNode913, TreeNode914, TreeNode915, TreeNode919, TreeNode920, TreeNode921, TreeNode922, TreeNode923, TreeNode924, TreeNode925})
        Dim TreeNode927 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("单词", New System.Windows.Forms.TreeNode() {TreeNode538, TreeNode903, TreeNode926})
        Dim TreeNode928 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("全部")
        Dim TreeNode929 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("小学英语词组")
        Dim TreeNode930 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("初中英语词组")
        Dim TreeNode931 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第一册")
        Dim TreeNode932 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第二册")
        Dim TreeNode933 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第三册")
        Dim TreeNode934 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("第四册")
        Dim TreeNode935 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("新概念英语词组", New System.Windows.Forms.TreeNode() {TreeNode931, TreeNode932, TreeNode933, TreeNode934})
        Dim TreeNode936 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("高考英语词组")
        Dim TreeNode937 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("大学英语词组")
        Dim TreeNode938 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GRE英语词组")
        Dim TreeNode939 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("托福英语词组")
        Dim TreeNode940 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MBA英语词组")
        Dim TreeNode941 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("自考英语词组")
        Dim TreeNode942 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("研究生考试英语词组")
        Dim TreeNode943 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("雅思英语词组")
        Dim TreeNode944 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("A类")
        Dim TreeNode945 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("B类")
        Dim TreeNode946 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("C类")
        Dim TreeNode947 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("职称英语词组", New System.Windows.Forms.TreeNode() {TreeNode944, TreeNode945, TreeNode946})
        Dim TreeNode948 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("词组", New System.Windows.Forms.TreeNode() {TreeNode928, TreeNode929, TreeNode930, TreeNode935, TreeNode936, TreeNode937, TreeNode938, TreeNode939, TreeNode940, TreeNode941, TreeNode942, TreeNode943, TreeNode947})
        Dim TreeNode949 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("词汇", New System.Windows.Forms.TreeNode() {TreeNode927, TreeNode948})
        Dim TreeNode950 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英语短句")
        Dim TreeNode951 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("动物类")
        Dim TreeNode952 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("金钱类")
        Dim TreeNode953 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("身体类")
        Dim TreeNode954 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("食物类")
        Dim TreeNode955 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("数字类")
        Dim TreeNode956 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("颜色类")
        Dim TreeNode957 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("衣服类")
        Dim TreeNode958 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("英语成语", New System.Windows.Forms.TreeNode() {TreeNode951, TreeNode952, TreeNode953, TreeNode954, TreeNode955, TreeNode956, TreeNode957})
        Dim TreeNode959 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("一画")
        Dim TreeNode960 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("二画")
        Dim TreeNode961 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("三画")
        Dim TreeNode962 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("四画")
        Dim TreeNode963 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("五画")
        Dim TreeNode964 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("六画")
        Dim TreeNode965 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("七画")
        Dim TreeNode966 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("八画")
        Dim TreeNode967 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("九画")
        Dim TreeNode968 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("十画")
        Dim TreeNode969 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("十一画")
        Dim TreeNode970 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("十二画")
        Dim TreeNode971 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("十三画")
        Dim TreeNode972 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("十四画")
        Dim TreeNode973 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("十五画")
        Dim TreeNode974 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("成语英译", New System.Windows.Forms.TreeNode() {TreeNode959, TreeNode960, TreeNode961, TreeNode962, TreeNode963, TreeNode964, TreeNode965, TreeNode966, TreeNode967, TreeNode968, TreeNode969, TreeNode970, TreeNode971, TreeNode972, TreeNode973})
        Dim TreeNode975 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("句子", New System.Windows.Forms.TreeNode() {TreeNode950, TreeNode958, TreeNode974})
        Dim TreeNode976 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("综析")
        Dim TreeNode977 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("意义")
        Dim TreeNode978 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("相似")
        Dim TreeNode979 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("组分")
        Dim TreeNode980 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("熟词本")
        Dim TreeNode981 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("生词本")
        Dim TreeNode982 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("查询", New System.Windows.Forms.TreeNode() {TreeNode976, TreeNode977, TreeNode978, TreeNode979, TreeNode980, TreeNode981})
        Dim TreeNode983 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("近义单词")
        Dim TreeNode984 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同根单词")
        Dim TreeNode985 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("相似单词")
        Dim TreeNode986 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("任意单词")
        Dim TreeNode987 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("同根词组")
        Dim TreeNode988 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("任意词组")
        Dim TreeNode989 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("词组", New System.Windows.Forms.TreeNode() {TreeNode987, TreeNode988})
        Dim TreeNode990 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("识记", New System.Windows.Forms.TreeNode() {TreeNode983, TreeNode984, TreeNode985, TreeNode986, TreeNode989})
        Dim TreeNode991 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("主题标注")
        Dim TreeNode992 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("扩展标注")
        Dim TreeNode993 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("标注", New System.Windows.Forms.TreeNode() {TreeNode991, TreeNode992})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuWj = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTply = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBjtxz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCqbjt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZmdc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetBz = New System.Windows.Forms.ToolStripMenuItem()
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSz = New System.Windows.Forms.ToolStripMenuItem()
        Me.单词字母限定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobXd = New System.Windows.Forms.ToolStripComboBox()
        Me.顺序还是逆序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobSx = New System.Windows.Forms.ToolStripComboBox()
        Me.网络字典选择ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobcd = New System.Windows.Forms.ToolStripComboBox()
        Me.读音音量设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobYl = New System.Windows.Forms.ToolStripComboBox()
        Me.读音速度设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobSd = New System.Windows.Forms.ToolStripComboBox()
        Me.标注方式选择ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobBzfs = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuBzys = New System.Windows.Forms.ToolStripMenuItem()
        Me.识记书本选择ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCobSjsb = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuText = New System.Windows.Forms.ToolStripTextBox()
        Me.mnuDc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKj = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTj = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZz = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXyg = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cnuSc = New System.Windows.Forms.ToolStripMenuItem()
        Me.cnuXc = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWj, Me.mnuSz, Me.mnuText, Me.mnuDc, Me.mnuCs, Me.mnuDz, Me.mnuKj, Me.mnuTj, Me.mnuKs, Me.mnuKz, Me.mnuCc, Me.mnuZz, Me.mnuXyg})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 31)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuWj
        '
        Me.mnuWj.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTply, Me.mnuReg, Me.mnuBjtxz, Me.mnuCqbjt, Me.mnuZmdc, Me.mnuSetBz, Me.退出ToolStripMenuItem})
        Me.mnuWj.Name = "mnuWj"
        Me.mnuWj.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuWj.Size = New System.Drawing.Size(43, 27)
        Me.mnuWj.Text = "文件"
        '
        'mnuTply
        '
        Me.mnuTply.Name = "mnuTply"
        Me.mnuTply.Size = New System.Drawing.Size(198, 24)
        Me.mnuTply.Text = "当前图片来源"
        '
        'mnuReg
        '
        Me.mnuReg.Name = "mnuReg"
        Me.mnuReg.Size = New System.Drawing.Size(198, 24)
        Me.mnuReg.Text = "注册"
        Me.mnuReg.Visible = False
        '
        'mnuBjtxz
        '
        Me.mnuBjtxz.CheckOnClick = True
        Me.mnuBjtxz.Name = "mnuBjtxz"
        Me.mnuBjtxz.Size = New System.Drawing.Size(198, 24)
        Me.mnuBjtxz.Text = "背景图选择模式"
        '
        'mnuCqbjt
        '
        Me.mnuCqbjt.CheckOnClick = True
        Me.mnuCqbjt.Name = "mnuCqbjt"
        Me.mnuCqbjt.Size = New System.Drawing.Size(198, 24)
        Me.mnuCqbjt.Text = "重取背景图"
        '
        'mnuZmdc
        '
        Me.mnuZmdc.Name = "mnuZmdc"
        Me.mnuZmdc.Size = New System.Drawing.Size(198, 24)
        Me.mnuZmdc.Text = "桌面单词板"
        '
        'mnuSetBz
        '
        Me.mnuSetBz.Name = "mnuSetBz"
        Me.mnuSetBz.Size = New System.Drawing.Size(198, 24)
        Me.mnuSetBz.Text = "当前图设置为壁纸"
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.退出ToolStripMenuItem.Text = "退出"
        '
        'mnuSz
        '
        Me.mnuSz.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.单词字母限定ToolStripMenuItem, Me.顺序还是逆序ToolStripMenuItem, Me.网络字典选择ToolStripMenuItem, Me.读音音量设置ToolStripMenuItem, Me.读音速度设置ToolStripMenuItem, Me.标注方式选择ToolStripMenuItem, Me.mnuBzys, Me.识记书本选择ToolStripMenuItem})
        Me.mnuSz.Name = "mnuSz"
        Me.mnuSz.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuSz.Size = New System.Drawing.Size(43, 27)
        Me.mnuSz.Text = "设置"
        '
        '单词字母限定ToolStripMenuItem
        '
        Me.单词字母限定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobXd})
        Me.单词字母限定ToolStripMenuItem.Name = "单词字母限定ToolStripMenuItem"
        Me.单词字母限定ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.单词字母限定ToolStripMenuItem.Text = "单词字母限定"
        '
        'mnuCobXd
        '
        Me.mnuCobXd.Items.AddRange(New Object() {"不限", "3字母", "4字母", "5字母", "6字母"})
        Me.mnuCobXd.Name = "mnuCobXd"
        Me.mnuCobXd.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobXd.Text = "不限"
        '
        '顺序还是逆序ToolStripMenuItem
        '
        Me.顺序还是逆序ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobSx})
        Me.顺序还是逆序ToolStripMenuItem.Name = "顺序还是逆序ToolStripMenuItem"
        Me.顺序还是逆序ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.顺序还是逆序ToolStripMenuItem.Text = "顺序还是逆序"
        '
        'mnuCobSx
        '
        Me.mnuCobSx.Items.AddRange(New Object() {"顺序", "逆序"})
        Me.mnuCobSx.Name = "mnuCobSx"
        Me.mnuCobSx.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobSx.Text = "顺序"
        '
        '网络字典选择ToolStripMenuItem
        '
        Me.网络字典选择ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobcd})
        Me.网络字典选择ToolStripMenuItem.Name = "网络字典选择ToolStripMenuItem"
        Me.网络字典选择ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.网络字典选择ToolStripMenuItem.Text = "网络词典选择"
        '
        'mnuCobcd
        '
        Me.mnuCobcd.Items.AddRange(New Object() {"百度词典", "必应词典", "搜搜词典"})
        Me.mnuCobcd.Name = "mnuCobcd"
        Me.mnuCobcd.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobcd.Text = "百度词典"
        '
        '读音音量设置ToolStripMenuItem
        '
        Me.读音音量设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobYl})
        Me.读音音量设置ToolStripMenuItem.Name = "读音音量设置ToolStripMenuItem"
        Me.读音音量设置ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.读音音量设置ToolStripMenuItem.Text = "读音音量设置"
        '
        'mnuCobYl
        '
        Me.mnuCobYl.Items.AddRange(New Object() {"小声", "中声", "大声"})
        Me.mnuCobYl.Name = "mnuCobYl"
        Me.mnuCobYl.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobYl.Text = "中声"
        '
        '读音速度设置ToolStripMenuItem
        '
        Me.读音速度设置ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobSd})
        Me.读音速度设置ToolStripMenuItem.Name = "读音速度设置ToolStripMenuItem"
        Me.读音速度设置ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.读音速度设置ToolStripMenuItem.Text = "读音速度设置"
        '
        'mnuCobSd
        '
        Me.mnuCobSd.Items.AddRange(New Object() {"特快", "快速", "中速", "慢速", "特慢"})
        Me.mnuCobSd.Name = "mnuCobSd"
        Me.mnuCobSd.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobSd.Text = "中速"
        '
        '标注方式选择ToolStripMenuItem
        '
        Me.标注方式选择ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobBzfs})
        Me.标注方式选择ToolStripMenuItem.Name = "标注方式选择ToolStripMenuItem"
        Me.标注方式选择ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.标注方式选择ToolStripMenuItem.Text = "主题标注方式设置"
        '
        'mnuCobBzfs
        '
        Me.mnuCobBzfs.Items.AddRange(New Object() {"键盘输入", "鼠标拖写"})
        Me.mnuCobBzfs.Name = "mnuCobBzfs"
        Me.mnuCobBzfs.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobBzfs.Text = "鼠标拖写"
        '
        'mnuBzys
        '
        Me.mnuBzys.Name = "mnuBzys"
        Me.mnuBzys.Size = New System.Drawing.Size(198, 24)
        Me.mnuBzys.Text = "标注颜色设置"
        '
        '识记书本选择ToolStripMenuItem
        '
        Me.识记书本选择ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCobSjsb})
        Me.识记书本选择ToolStripMenuItem.Name = "识记书本选择ToolStripMenuItem"
        Me.识记书本选择ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.识记书本选择ToolStripMenuItem.Text = "识记教材选择"
        '
        'mnuCobSjsb
        '
        Me.mnuCobSjsb.Items.AddRange(New Object() {"小学英语", "初中英语", "新概念英语第一册", "新概念英语第二册", "新概念英语第三册", "新概念英语第四册", "高考英语", "自考英语", "考研英语", "托福英语", "雅思英语", "GRE英语", "MBA英语", "大学英语四级", "大学英语六级", "职称英语A", "职称英语B", "职称英语C"})
        Me.mnuCobSjsb.Name = "mnuCobSjsb"
        Me.mnuCobSjsb.Size = New System.Drawing.Size(121, 28)
        Me.mnuCobSjsb.Text = "小学英语"
        '
        'mnuText
        '
        Me.mnuText.AutoSize = False
        Me.mnuText.BackColor = System.Drawing.Color.White
        Me.mnuText.Enabled = False
        Me.mnuText.Name = "mnuText"
        Me.mnuText.Size = New System.Drawing.Size(250, 27)
        '
        'mnuDc
        '
        Me.mnuDc.Enabled = False
        Me.mnuDc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuDc.Name = "mnuDc"
        Me.mnuDc.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuDc.Size = New System.Drawing.Size(43, 27)
        Me.mnuDc.Text = "定词"
        '
        'mnuCs
        '
        Me.mnuCs.Enabled = False
        Me.mnuCs.Name = "mnuCs"
        Me.mnuCs.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuCs.Size = New System.Drawing.Size(43, 27)
        Me.mnuCs.Text = "初识"
        '
        'mnuDz
        '
        Me.mnuDz.Enabled = False
        Me.mnuDz.Name = "mnuDz"
        Me.mnuDz.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuDz.Size = New System.Drawing.Size(43, 27)
        Me.mnuDz.Text = "打字"
        '
        'mnuKj
        '
        Me.mnuKj.Enabled = False
        Me.mnuKj.Name = "mnuKj"
        Me.mnuKj.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuKj.Size = New System.Drawing.Size(43, 27)
        Me.mnuKj.Text = "看记"
        '
        'mnuTj
        '
        Me.mnuTj.Enabled = False
        Me.mnuTj.Name = "mnuTj"
        Me.mnuTj.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuTj.Size = New System.Drawing.Size(43, 27)
        Me.mnuTj.Text = "听记"
        '
        'mnuKs
        '
        Me.mnuKs.Enabled = False
        Me.mnuKs.Name = "mnuKs"
        Me.mnuKs.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuKs.Size = New System.Drawing.Size(43, 27)
        Me.mnuKs.Text = "测试"
        '
        'mnuKz
        '
        Me.mnuKz.Enabled = False
        Me.mnuKz.Name = "mnuKz"
        Me.mnuKz.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuKz.Size = New System.Drawing.Size(43, 27)
        Me.mnuKz.Text = "扩展"
        '
        'mnuCc
        '
        Me.mnuCc.Enabled = False
        Me.mnuCc.Name = "mnuCc"
        Me.mnuCc.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuCc.Size = New System.Drawing.Size(43, 27)
        Me.mnuCc.Text = "存储"
        Me.mnuCc.ToolTipText = "本组单词存入单词本"
        '
        'mnuZz
        '
        Me.mnuZz.Enabled = False
        Me.mnuZz.Name = "mnuZz"
        Me.mnuZz.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuZz.Size = New System.Drawing.Size(43, 27)
        Me.mnuZz.Text = "中止"
        Me.mnuZz.ToolTipText = "中止当前识记进程"
        '
        'mnuXyg
        '
        Me.mnuXyg.Enabled = False
        Me.mnuXyg.Name = "mnuXyg"
        Me.mnuXyg.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuXyg.Size = New System.Drawing.Size(43, 27)
        Me.mnuXyg.Text = "下个"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 31)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 534)
        Me.Panel1.TabIndex = 1
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ListBox1.ColumnWidth = 600
        Me.ListBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalExtent = 600
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(0, 195)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(240, 339)
        Me.ListBox1.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cnuSc, Me.cnuXc})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(109, 52)
        '
        'cnuSc
        '
        Me.cnuSc.Name = "cnuSc"
        Me.cnuSc.Size = New System.Drawing.Size(108, 24)
        Me.cnuSc.Text = "熟词"
        '
        'cnuXc
        '
        Me.cnuXc.Name = "cnuXc"
        Me.cnuXc.Size = New System.Drawing.Size(108, 24)
        Me.cnuXc.Text = "生词"
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        TreeNode39.Name = "节点4"
        TreeNode39.Text = "前缀"
        TreeNode40.Name = "节点6"
        TreeNode40.Text = "词根"
        TreeNode41.Name = "节点0"
        TreeNode41.Text = "后缀"
        TreeNode142.Name = "节点0"
        TreeNode142.Text = "词缀"
        TreeNode538.Name = "节点2"
        TreeNode538.Text = "析分单词"
        TreeNode539.Name = "节点174"
        TreeNode539.Text = "石化产品"
        TreeNode540.Name = "节点175"
        TreeNode540.Text = "石油开采"
        TreeNode541.Name = "节点173"
        TreeNode541.Text = "石化"
        TreeNode542.Name = "节点177"
        TreeNode542.Text = "采矿"
        TreeNode543.Name = "节点178"
        TreeNode543.Text = "矿物"
        TreeNode544.Name = "节点179"
        TreeNode544.Text = "煤矿"
        TreeNode545.Name = "节点180"
        TreeNode545.Text = "一般词汇"
        TreeNode546.Name = "节点176"
        TreeNode546.Text = "矿业"
        TreeNode547.Name = "节点182"
        TreeNode547.Text = "冶金"
        TreeNode548.Name = "节点181"
        TreeNode548.Text = "机械"
        TreeNode549.Name = "节点184"
        TreeNode549.Text = "化学纤维"
        TreeNode550.Name = "节点185"
        TreeNode550.Text = "一般纺织品"
        TreeNode551.Name = "节点186"
        TreeNode551.Text = "服装"
        TreeNode552.Name = "节点187"
        TreeNode552.Text = "妆饰品"
        TreeNode553.Name = "节点188"
        TreeNode553.Text = "一般词汇"
        TreeNode554.Name = "节点183"
        TreeNode554.Text = "纺织品"
        TreeNode555.Name = "节点190"
        TreeNode555.Text = "耕作"
        TreeNode556.Name = "节点191"
        TreeNode556.Text = "农牧产品"
        TreeNode557.Name = "节点192"
        TreeNode557.Text = "农牧场"
        TreeNode558.Name = "节点193"
        TreeNode558.Text = "农作物"
        TreeNode559.Name = "节点194"
        TreeNode559.Text = "一般词汇"
        TreeNode560.Name = "节点189"
        TreeNode560.Text = "农业"
        TreeNode561.Name = "节点12"
        TreeNode561.Text = "工农类"
        TreeNode562.Name = "节点12"
        TreeNode562.Text = "报纸"
        TreeNode563.Name = "节点11"
        TreeNode563.Text = "报刊"
        TreeNode564.Name = "节点14"
        TreeNode564.Text = "放映"
        TreeNode565.Name = "节点15"
        TreeNode565.Text = "一般词汇"
        TreeNode566.Name = "节点13"
        TreeNode566.Text = "电影"
        TreeNode567.Name = "节点17"
        TreeNode567.Text = "电视"
        TreeNode568.Name = "节点18"
        TreeNode568.Text = "广播"
        TreeNode569.Name = "节点19"
        TreeNode569.Text = "节目制作"
        TreeNode570.Name = "节点20"
        TreeNode570.Text = "一般词汇"
        TreeNode571.Name = "节点16"
        TreeNode571.Text = "广电"
        TreeNode572.Name = "节点22"
        TreeNode572.Text = "出版"
        TreeNode573.Name = "节点23"
        TreeNode573.Text = "图书馆"
        TreeNode574.Name = "节点21"
        TreeNode574.Text = "图书出版"
        TreeNode575.Name = "节点25"
        TreeNode575.Text = "电话"
        TreeNode576.Name = "节点26"
        TreeNode576.Text = "电报"
        TreeNode577.Name = "节点27"
        TreeNode577.Text = "邮局"
        TreeNode578.Name = "节点24"
        TreeNode578.Text = "电讯"
        TreeNode579.Name = "节点13"
        TreeNode579.Text = "传媒类"
        TreeNode580.Name = "节点65"
        TreeNode580.Text = "城市交通"
        TreeNode581.Name = "节点66"
        TreeNode581.Text = "街区"
        TreeNode582.Name = "节点67"
        TreeNode582.Text = "市政"
        TreeNode583.Name = "节点68"
        TreeNode583.Text = "居民"
        TreeNode584.Name = "节点69"
        TreeNode584.Text = "一般词汇"
        TreeNode585.Name = "节点64"
        TreeNode585.Text = "城市"
        TreeNode586.Name = "节点71"
        TreeNode586.Text = "地图测绘"
        TreeNode587.Name = "节点72"
        TreeNode587.Text = "方位"
        TreeNode588.Name = "节点70"
        TreeNode588.Text = "地理技术"
        TreeNode589.Name = "节点74"
        TreeNode589.Text = "海洋"
        TreeNode590.Name = "节点75"
        TreeNode590.Text = "河流"
        TreeNode591.Name = "节点76"
        TreeNode591.Text = "山脉"
        TreeNode592.Name = "节点73"
        TreeNode592.Text = "山河"
        TreeNode593.Name = "节点78"
        TreeNode593.Text = "建筑物"
        TreeNode594.Name = "节点79"
        TreeNode594.Text = "卫生间"
        TreeNode595.Name = "节点77"
        TreeNode595.Text = "建筑"
        TreeNode596.Name = "节点83"
        TreeNode596.Text = "气象"
        TreeNode597.Name = "节点84"
        TreeNode597.Text = "一般词汇"
        TreeNode598.Name = "节点82"
        TreeNode598.Text = "其它"
        TreeNode599.Name = "节点14"
        TreeNode599.Text = "地理类"
        TreeNode600.Name = "节点133"
        TreeNode600.Text = "身体"
        TreeNode601.Name = "节点134"
        TreeNode601.Text = "手"
        TreeNode602.Name = "节点135"
        TreeNode602.Text = "头"
        TreeNode603.Name = "节点136"
        TreeNode603.Text = "腿"
        TreeNode604.Name = "节点132"
        TreeNode604.Text = "人"
        TreeNode605.Name = "节点138"
        TreeNode605.Text = "哺乳动物"
        TreeNode606.Name = "节点139"
        TreeNode606.Text = "家畜"
        TreeNode607.Name = "节点140"
        TreeNode607.Text = "家禽"
        TreeNode608.Name = "节点141"
        TreeNode608.Text = "甲壳动物"
        TreeNode609.Name = "节点142"
        TreeNode609.Text = "昆虫"
        TreeNode610.Name = "节点143"
        TreeNode610.Text = "爬行和两栖"
        TreeNode611.Name = "节点144"
        TreeNode611.Text = "禽鸟"
        TreeNode612.Name = "节点145"
        TreeNode612.Text = "蠕虫"
        TreeNode613.Name = "节点137"
        TreeNode613.Text = "动物"
        TreeNode614.Name = "节点147"
        TreeNode614.Text = "花卉"
        TreeNode615.Name = "节点148"
        TreeNode615.Text = "蔬菜"
        TreeNode616.Name = "节点149"
        TreeNode616.Text = "树"
        TreeNode617.Name = "节点150"
        TreeNode617.Text = "水果"
        TreeNode618.Name = "节点146"
        TreeNode618.Text = "植物"
        TreeNode619.Name = "节点16"
        TreeNode619.Text = "生物类"
        TreeNode620.Name = "节点152"
        TreeNode620.Text = "园艺工具"
        TreeNode621.Name = "节点153"
        TreeNode621.Text = "农机设备"
        TreeNode622.Name = "节点151"
        TreeNode622.Text = "农林工具"
        TreeNode623.Name = "节点155"
        TreeNode623.Text = "建筑机械"
        TreeNode624.Name = "节点156"
        TreeNode624.Text = "建筑工具"
        TreeNode625.Name = "节点157"
        TreeNode625.Text = "建材"
        TreeNode626.Name = "节点0"
        TreeNode626.Text = "木工工具"
        TreeNode627.Name = "节点1"
        TreeNode627.Text = "装修工具"
        TreeNode628.Name = "节点158"
        TreeNode628.Text = "一般词汇"
        TreeNode629.Name = "节点154"
        TreeNode629.Text = "建筑器具"
        TreeNode630.Name = "节点160"
        TreeNode630.Text = "办公用品"
        TreeNode631.Name = "节点161"
        TreeNode631.Text = "教具和文具"
        TreeNode632.Name = "节点159"
        TreeNode632.Text = "文教用品"
        TreeNode633.Name = "节点163"
        TreeNode633.Text = "电器用品"
        TreeNode634.Name = "节点164"
        TreeNode634.Text = "五金工具"
        TreeNode635.Name = "节点165"
        TreeNode635.Text = "其它工具"
        TreeNode636.Name = "节点162"
        TreeNode636.Text = "电器五金"
        TreeNode637.Name = "节点170"
        TreeNode637.Text = "餐具"
        TreeNode638.Name = "节点171"
        TreeNode638.Text = "炊具"
        TreeNode639.Name = "节点172"
        TreeNode639.Text = "日用品"
        TreeNode640.Name = "节点169"
        TreeNode640.Text = "生活器具"
        TreeNode641.Name = "节点17"
        TreeNode641.Text = "器具类"
        TreeNode642.Name = "节点196"
        TreeNode642.Text = "一般职业"
        TreeNode643.Name = "节点197"
        TreeNode643.Text = "表演艺术"
        TreeNode644.Name = "节点198"
        TreeNode644.Text = "财会"
        TreeNode645.Name = "节点199"
        TreeNode645.Text = "传播"
        TreeNode646.Name = "节点200"
        TreeNode646.Text = "法律"
        TreeNode647.Name = "节点201"
        TreeNode647.Text = "服务"
        TreeNode648.Name = "节点202"
        TreeNode648.Text = "工程"
        TreeNode649.Name = "节点203"
        TreeNode649.Text = "管理"
        TreeNode650.Name = "节点204"
        TreeNode650.Text = "电脑"
        TreeNode651.Name = "节点205"
        TreeNode651.Text = "技工"
        TreeNode652.Name = "节点206"
        TreeNode652.Text = "教工"
        TreeNode653.Name = "节点207"
        TreeNode653.Text = "科研人员"
        TreeNode654.Name = "节点208"
        TreeNode654.Text = "市场营销"
        TreeNode655.Name = "节点209"
        TreeNode655.Text = "医卫"
        TreeNode656.Name = "节点195"
        TreeNode656.Text = "职业"
        TreeNode657.Name = "节点211"
        TreeNode657.Text = "劳动力"
        TreeNode658.Name = "节点212"
        TreeNode658.Text = "劳动条件"
        TreeNode659.Name = "节点213"
        TreeNode659.Text = "劳工冲突"
        TreeNode660.Name = "节点210"
        TreeNode660.Text = "劳动"
        TreeNode661.Name = "节点215"
        TreeNode661.Text = "一般词汇"
        TreeNode662.Name = "节点214"
        TreeNode662.Text = "一般词汇"
        TreeNode663.Name = "节点18"
        TreeNode663.Text = "工作类"
        TreeNode664.Name = "节点29"
        TreeNode664.Text = "乘机旅行"
        TreeNode665.Name = "节点30"
        TreeNode665.Text = "飞机结构"
        TreeNode666.Name = "节点31"
        TreeNode666.Text = "各类飞机"
        TreeNode667.Name = "节点32"
        TreeNode667.Text = "航空港"
        TreeNode668.Name = "节点33"
        TreeNode668.Text = "民用航空"
        TreeNode669.Name = "节点34"
        TreeNode669.Text = "航天"
        TreeNode670.Name = "节点35"
        TreeNode670.Text = "一般词汇"
        TreeNode671.Name = "节点28"
        TreeNode671.Text = "航空"
        TreeNode672.Name = "节点37"
        TreeNode672.Text = "船类"
        TreeNode673.Name = "节点38"
        TreeNode673.Text = "船帆"
        TreeNode674.Name = "节点39"
        TreeNode674.Text = "船结构"
        TreeNode675.Name = "节点40"
        TreeNode675.Text = "一般词汇"
        TreeNode676.Name = "节点36"
        TreeNode676.Text = "航海"
        TreeNode677.Name = "节点42"
        TreeNode677.Text = "道路安全"
        TreeNode678.Name = "节点43"
        TreeNode678.Text = "障碍"
        TreeNode679.Name = "节点44"
        TreeNode679.Text = "事故"
        TreeNode680.Name = "节点45"
        TreeNode680.Text = "铁路"
        TreeNode681.Name = "节点46"
        TreeNode681.Text = "一般词汇"
        TreeNode682.Name = "节点41"
        TreeNode682.Text = "道路"
        TreeNode683.Name = "节点48"
        TreeNode683.Text = "公共汽车"
        TreeNode684.Name = "节点49"
        TreeNode684.Text = "汽车电气"
        TreeNode685.Name = "节点50"
        TreeNode685.Text = "汽车结构"
        TreeNode686.Name = "节点51"
        TreeNode686.Text = "汽车驾驶"
        TreeNode687.Name = "节点52"
        TreeNode687.Text = "汽车保养"
        TreeNode688.Name = "节点53"
        TreeNode688.Text = "汽车维修"
        TreeNode689.Name = "节点54"
        TreeNode689.Text = "一般词汇"
        TreeNode690.Name = "节点47"
        TreeNode690.Text = "汽车运输"
        TreeNode691.Name = "节点56"
        TreeNode691.Text = "构造"
        TreeNode692.Name = "节点57"
        TreeNode692.Text = "维修"
        TreeNode693.Name = "节点58"
        TreeNode693.Text = "一般词汇"
        TreeNode694.Name = "节点55"
        TreeNode694.Text = "自行车"
        TreeNode695.Name = "节点60"
        TreeNode695.Text = "机车"
        TreeNode696.Name = "节点61"
        TreeNode696.Text = "火车站"
        TreeNode697.Name = "节点62"
        TreeNode697.Text = "铁路车辆"
        TreeNode698.Name = "节点63"
        TreeNode698.Text = "铁路线路"
        TreeNode699.Name = "节点59"
        TreeNode699.Text = "铁路系统"
        TreeNode700.Name = "节点20"
        TreeNode700.Text = "交通类"
        TreeNode701.Name = "节点238"
        TreeNode701.Text = "星座和星"
        TreeNode702.Name = "节点239"
        TreeNode702.Text = "一般词汇"
        TreeNode703.Name = "节点237"
        TreeNode703.Text = "宇宙"
        TreeNode704.Name = "节点241"
        TreeNode704.Text = "一般词汇"
        TreeNode705.Name = "节点240"
        TreeNode705.Text = "计算机"
        TreeNode706.Name = "节点243"
        TreeNode706.Text = "磁学"
        TreeNode707.Name = "节点244"
        TreeNode707.Text = "电学"
        TreeNode708.Name = "节点245"
        TreeNode708.Text = "光学"
        TreeNode709.Name = "节点246"
        TreeNode709.Text = "力学"
        TreeNode710.Name = "节点247"
        TreeNode710.Text = "核能"
        TreeNode711.Name = "节点242"
        TreeNode711.Text = "物理"
        TreeNode712.Name = "节点249"
        TreeNode712.Text = "数学基础"
        TreeNode713.Name = "节点250"
        TreeNode713.Text = "数学几何"
        TreeNode714.Name = "节点248"
        TreeNode714.Text = "数学"
        TreeNode715.Name = "节点252"
        TreeNode715.Text = "化合"
        TreeNode716.Name = "节点253"
        TreeNode716.Text = "化合物"
        TreeNode717.Name = "节点254"
        TreeNode717.Text = "元素"
        TreeNode718.Name = "节点255"
        TreeNode718.Text = "化学反应"
        TreeNode719.Name = "节点256"
        TreeNode719.Text = "实验器材"
        TreeNode720.Name = "节点251"
        TreeNode720.Text = "化学"
        TreeNode721.Name = "节点258"
        TreeNode721.Text = "一般科目"
        TreeNode722.Name = "节点259"
        TreeNode722.Text = "学校"
        TreeNode723.Name = "节点260"
        TreeNode723.Text = "一般词汇"
        TreeNode724.Name = "节点257"
        TreeNode724.Text = "设施"
        TreeNode725.Name = "节点21"
        TreeNode725.Text = "科教类"
        TreeNode726.Name = "节点3"
        TreeNode726.Text = "保险"
        TreeNode727.Name = "节点4"
        TreeNode727.Text = "税"
        TreeNode728.Name = "节点0"
        TreeNode728.Text = "保险和税"
        TreeNode729.Name = "节点5"
        TreeNode729.Text = "国家货币"
        TreeNode730.Name = "节点6"
        TreeNode730.Text = "一般术语"
        TreeNode731.Name = "节点1"
        TreeNode731.Text = "货币"
        TreeNode732.Name = "节点8"
        TreeNode732.Text = "信贷"
        TreeNode733.Name = "节点9"
        TreeNode733.Text = "会计结算"
        TreeNode734.Name = "节点10"
        TreeNode734.Text = "一般词汇"
        TreeNode735.Name = "节点2"
        TreeNode735.Text = "支付"
        TreeNode736.Name = "节点22"
        TreeNode736.Text = "金融类"
        TreeNode737.Name = "节点262"
        TreeNode737.Text = "汽车品牌"
        TreeNode738.Name = "节点261"
        TreeNode738.Text = "品牌"
        TreeNode739.Name = "节点264"
        TreeNode739.Text = "耗费"
        TreeNode740.Name = "节点263"
        TreeNode740.Text = "消费"
        TreeNode741.Name = "节点266"
        TreeNode741.Text = "利润"
        TreeNode742.Name = "节点267"
        TreeNode742.Text = "价格"
        TreeNode743.Name = "节点268"
        TreeNode743.Text = "市场"
        TreeNode744.Name = "节点269"
        TreeNode744.Text = "资本"
        TreeNode745.Name = "节点270"
        TreeNode745.Text = "组织管理"
        TreeNode746.Name = "节点271"
        TreeNode746.Text = "一般术语"
        TreeNode747.Name = "节点272"
        TreeNode747.Text = "一般词汇"
        TreeNode748.Name = "节点265"
        TreeNode748.Text = "生产"
        TreeNode749.Name = "节点274"
        TreeNode749.Text = "一般词汇"
        TreeNode750.Name = "节点273"
        TreeNode750.Text = "管理"
        TreeNode751.Name = "节点23"
        TreeNode751.Text = "经济类"
        TreeNode752.Name = "节点276"
        TreeNode752.Text = "疾病"
        TreeNode753.Name = "节点277"
        TreeNode753.Text = "手术"
        TreeNode754.Name = "节点278"
        TreeNode754.Text = "医院"
        TreeNode755.Name = "节点279"
        TreeNode755.Text = "一般词汇"
        TreeNode756.Name = "节点275"
        TreeNode756.Text = "医卫"
        TreeNode757.Name = "节点281"
        TreeNode757.Text = "计划生育"
        TreeNode758.Name = "节点282"
        TreeNode758.Text = "家庭"
        TreeNode759.Name = "节点283"
        TreeNode759.Text = "人口"
        TreeNode760.Name = "节点284"
        TreeNode760.Text = "人口普查"
        TreeNode761.Name = "节点280"
        TreeNode761.Text = "家庭计划"
        TreeNode762.Name = "节点286"
        TreeNode762.Text = "父母和子女"
        TreeNode763.Name = "节点287"
        TreeNode763.Text = "家族"
        TreeNode764.Name = "节点288"
        TreeNode764.Text = "其它亲属"
        TreeNode765.Name = "节点285"
        TreeNode765.Text = "亲属关系"
        TreeNode766.Name = "节点290"
        TreeNode766.Text = "厨房"
        TreeNode767.Name = "节点291"
        TreeNode767.Text = "厨艺"
        TreeNode768.Name = "节点292"
        TreeNode768.Text = "餐馆"
        TreeNode769.Name = "节点293"
        TreeNode769.Text = "中餐菜肴"
        TreeNode770.Name = "节点294"
        TreeNode770.Text = "日韩菜肴"
        TreeNode771.Name = "节点295"
        TreeNode771.Text = "通用菜肴"
        TreeNode772.Name = "节点296"
        TreeNode772.Text = "餐类"
        TreeNode773.Name = "节点297"
        TreeNode773.Text = "常用食品"
        TreeNode774.Name = "节点298"
        TreeNode774.Text = "冷饮"
        TreeNode775.Name = "节点299"
        TreeNode775.Text = "糖与蜜饯"
        TreeNode776.Name = "节点300"
        TreeNode776.Text = "调味品"
        TreeNode777.Name = "节点301"
        TreeNode777.Text = "西餐与酒"
        TreeNode778.Name = "节点302"
        TreeNode778.Text = "饮料"
        TreeNode779.Name = "节点303"
        TreeNode779.Text = "其它小吃"
        TreeNode780.Name = "节点304"
        TreeNode780.Text = "一般词汇"
        TreeNode781.Name = "节点289"
        TreeNode781.Text = "饮食"
        TreeNode782.Name = "节点26"
        TreeNode782.Text = "生活类"
        TreeNode783.Name = "节点306"
        TreeNode783.Text = "球"
        TreeNode784.Name = "节点307"
        TreeNode784.Text = "网球"
        TreeNode785.Name = "节点308"
        TreeNode785.Text = "足球"
        TreeNode786.Name = "节点309"
        TreeNode786.Text = "一般词汇"
        TreeNode787.Name = "节点305"
        TreeNode787.Text = "球类"
        TreeNode788.Name = "节点311"
        TreeNode788.Text = "竞技"
        TreeNode789.Name = "节点312"
        TreeNode789.Text = "空手道"
        TreeNode790.Name = "节点313"
        TreeNode790.Text = "拳击"
        TreeNode791.Name = "节点314"
        TreeNode791.Text = "柔道"
        TreeNode792.Name = "节点315"
        TreeNode792.Text = "跆拳道"
        TreeNode793.Name = "节点316"
        TreeNode793.Text = "摔跤"
        TreeNode794.Name = "节点317"
        TreeNode794.Text = "一般词汇"
        TreeNode795.Name = "节点310"
        TreeNode795.Text = "搏技"
        TreeNode796.Name = "节点319"
        TreeNode796.Text = "车类运动"
        TreeNode797.Name = "节点320"
        TreeNode797.Text = "赛马"
        TreeNode798.Name = "节点318"
        TreeNode798.Text = "车马运动"
        TreeNode799.Name = "节点322"
        TreeNode799.Text = "水上运动"
        TreeNode800.Name = "节点323"
        TreeNode800.Text = "游泳"
        TreeNode801.Name = "节点321"
        TreeNode801.Text = "与水相关"
        TreeNode802.Name = "节点325"
        TreeNode802.Text = "体育项目"
        TreeNode803.Name = "节点326"
        TreeNode803.Text = "一般词汇"
        TreeNode804.Name = "节点324"
        TreeNode804.Text = "其它"
        TreeNode805.Name = "节点27"
        TreeNode805.Text = "体育类"
        TreeNode806.Name = "节点328"
        TreeNode806.Text = "舞蹈"
        TreeNode807.Name = "节点329"
        TreeNode807.Text = "剧场"
        TreeNode808.Name = "节点330"
        TreeNode808.Text = "剧目"
        TreeNode809.Name = "节点331"
        TreeNode809.Text = "排演"
        TreeNode810.Name = "节点332"
        TreeNode810.Text = "演出"
        TreeNode811.Name = "节点327"
        TreeNode811.Text = "艺术"
        TreeNode812.Name = "节点334"
        TreeNode812.Text = "打击乐器"
        TreeNode813.Name = "节点335"
        TreeNode813.Text = "管乐器"
        TreeNode814.Name = "节点336"
        TreeNode814.Text = "击键乐器"
        TreeNode815.Name = "节点337"
        TreeNode815.Text = "弦乐器"
        TreeNode816.Name = "节点338"
        TreeNode816.Text = "音乐形式"
        TreeNode817.Name = "节点339"
        TreeNode817.Text = "一般词汇"
        TreeNode818.Name = "节点333"
        TreeNode818.Text = "音乐"
        TreeNode819.Name = "节点341"
        TreeNode819.Text = "雕塑"
        TreeNode820.Name = "节点342"
        TreeNode820.Text = "绘画"
        TreeNode821.Name = "节点340"
        TreeNode821.Text = "美术"
        TreeNode822.Name = "节点344"
        TreeNode822.Text = "一般词汇"
        TreeNode823.Name = "节点343"
        TreeNode823.Text = "文学"
        TreeNode824.Name = "节点28"
        TreeNode824.Text = "文艺类"
        TreeNode825.Name = "节点217"
        TreeNode825.Text = "旅馆"
        TreeNode826.Name = "节点218"
        TreeNode826.Text = "乘船或飞机"
        TreeNode827.Name = "节点219"
        TreeNode827.Text = "乘火车"
        TreeNode828.Name = "节点220"
        TreeNode828.Text = "行李"
        TreeNode829.Name = "节点221"
        TreeNode829.Text = "住宿"
        TreeNode830.Name = "节点222"
        TreeNode830.Text = "一般词汇"
        TreeNode831.Name = "节点216"
        TreeNode831.Text = "旅行"
        TreeNode832.Name = "节点224"
        TreeNode832.Text = "儿童游戏"
        TreeNode833.Name = "节点225"
        TreeNode833.Text = "牌类"
        TreeNode834.Name = "节点226"
        TreeNode834.Text = "室内游戏"
        TreeNode835.Name = "节点227"
        TreeNode835.Text = "象棋和西洋跳棋"
        TreeNode836.Name = "节点228"
        TreeNode836.Text = "其它游戏"
        TreeNode837.Name = "节点223"
        TreeNode837.Text = "游戏"
        TreeNode838.Name = "节点230"
        TreeNode838.Text = "马戏"
        TreeNode839.Name = "节点231"
        TreeNode839.Text = "游乐场"
        TreeNode840.Name = "节点232"
        TreeNode840.Text = "其它娱乐"
        TreeNode841.Name = "节点229"
        TreeNode841.Text = "娱乐"
        TreeNode842.Name = "节点234"
        TreeNode842.Text = "摄影器材"
        TreeNode843.Name = "节点235"
        TreeNode843.Text = "显影"
        TreeNode844.Name = "节点236"
        TreeNode844.Text = "一般词汇"
        TreeNode845.Name = "节点233"
        TreeNode845.Text = "摄影"
        TreeNode846.Name = "节点29"
        TreeNode846.Text = "休闲类"
        TreeNode847.Name = "节点86"
        TreeNode847.Text = "初步调查"
        TreeNode848.Name = "节点87"
        TreeNode848.Text = "法院"
        TreeNode849.Name = "节点88"
        TreeNode849.Text = "诉讼程序"
        TreeNode850.Name = "节点89"
        TreeNode850.Text = "违法"
        TreeNode851.Name = "节点90"
        TreeNode851.Text = "刑罚"
        TreeNode852.Name = "节点91"
        TreeNode852.Text = "其它词汇"
        TreeNode853.Name = "节点92"
        TreeNode853.Text = "一般词汇"
        TreeNode854.Name = "节点85"
        TreeNode854.Text = "法律"
        TreeNode855.Name = "节点94"
        TreeNode855.Text = "国际关系"
        TreeNode856.Name = "节点95"
        TreeNode856.Text = "和平共处"
        TreeNode857.Name = "节点93"
        TreeNode857.Text = "关系"
        TreeNode858.Name = "节点97"
        TreeNode858.Text = "会"
        TreeNode859.Name = "节点98"
        TreeNode859.Text = "议程"
        TreeNode860.Name = "节点99"
        TreeNode860.Text = "与会者"
        TreeNode861.Name = "节点96"
        TreeNode861.Text = "会议"
        TreeNode862.Name = "节点102"
        TreeNode862.Text = "美海军陆战队"
        TreeNode863.Name = "节点103"
        TreeNode863.Text = "美军海军"
        TreeNode864.Name = "节点104"
        TreeNode864.Text = "美军空军"
        TreeNode865.Name = "节点105"
        TreeNode865.Text = "美军陆军"
        TreeNode866.Name = "节点106"
        TreeNode866.Text = "英海军陆战队"
        TreeNode867.Name = "节点107"
        TreeNode867.Text = "英军海军"
        TreeNode868.Name = "节点108"
        TreeNode868.Text = "英军空军"
        TreeNode869.Name = "节点109"
        TreeNode869.Text = "英军陆军"
        TreeNode870.Name = "节点101"
        TreeNode870.Text = "英美军衔"
        TreeNode871.Name = "节点111"
        TreeNode871.Text = "外交机构"
        TreeNode872.Name = "节点112"
        TreeNode872.Text = "外交人员"
        TreeNode873.Name = "节点113"
        TreeNode873.Text = "外交事务"
        TreeNode874.Name = "节点114"
        TreeNode874.Text = "外事活动"
        TreeNode875.Name = "节点110"
        TreeNode875.Text = "外交"
        TreeNode876.Name = "节点116"
        TreeNode876.Text = "冥世"
        TreeNode877.Name = "节点117"
        TreeNode877.Text = "祈祷"
        TreeNode878.Name = "节点118"
        TreeNode878.Text = "圣事"
        TreeNode879.Name = "节点119"
        TreeNode879.Text = "圣书"
        TreeNode880.Name = "节点120"
        TreeNode880.Text = "宗教场所"
        TreeNode881.Name = "节点121"
        TreeNode881.Text = "宗教类别"
        TreeNode882.Name = "节点122"
        TreeNode882.Text = "宗教意识"
        TreeNode883.Name = "节点123"
        TreeNode883.Text = "神职人员"
        TreeNode884.Name = "节点124"
        TreeNode884.Text = "宗教节日"
        TreeNode885.Name = "节点115"
        TreeNode885.Text = "宗教"
        TreeNode886.Name = "节点126"
        TreeNode886.Text = "部门"
        TreeNode887.Name = "节点131"
        TreeNode887.Text = "政府机关"
        TreeNode888.Name = "节点127"
        TreeNode888.Text = "国际组织"
        TreeNode889.Name = "节点128"
        TreeNode889.Text = "世贸组织"
        TreeNode890.Name = "节点129"
        TreeNode890.Text = "世界民族"
        TreeNode891.Name = "节点130"
        TreeNode891.Text = "联合国"
        TreeNode892.Name = "节点125"
        TreeNode892.Text = "组织"
        TreeNode893.Name = "节点32"
        TreeNode893.Text = "政法类"
        TreeNode894.Name = "节点346"
        TreeNode894.Text = "星期"
        TreeNode895.Name = "节点347"
        TreeNode895.Text = "月份"
        TreeNode896.Name = "节点345"
        TreeNode896.Text = "日期"
        TreeNode897.Name = "节点349"
        TreeNode897.Text = "序数"
        TreeNode898.Name = "节点350"
        TreeNode898.Text = "基数"
        TreeNode899.Name = "节点348"
        TreeNode899.Text = "数字"
        TreeNode900.Name = "节点352"
        TreeNode900.Text = "颜色"
        TreeNode901.Name = "节点351"
        TreeNode901.Text = "颜色"
        TreeNode902.Name = "节点34"
        TreeNode902.Text = "其它类"
        TreeNode903.Name = "节点8"
        TreeNode903.Text = "分类单词"
        TreeNode904.Name = "节点0"
        TreeNode904.Text = "全部"
        TreeNode905.Name = "节点0"
        TreeNode905.Text = "小学英语"
        TreeNode906.Name = "节点1"
        TreeNode906.Text = "初中英语"
        TreeNode907.Name = "节点1"
        TreeNode907.Text = "第一册"
        TreeNode908.Name = "节点2"
        TreeNode908.Text = "第二册"
        TreeNode909.Name = "节点3"
        TreeNode909.Text = "第三册"
        TreeNode910.Name = "节点4"
        TreeNode910.Text = "第四册"
        TreeNode911.Name = "节点0"
        TreeNode911.Text = "新概念英语"
        TreeNode912.Name = "节点5"
        TreeNode912.Text = "高考英语"
        TreeNode913.Name = "节点6"
        TreeNode913.Text = "自考英语"
        TreeNode914.Name = "节点7"
        TreeNode914.Text = "大学英语四级"
        TreeNode915.Name = "节点8"
        TreeNode915.Text = "大学英语六级"
        TreeNode916.Name = "节点10"
        TreeNode916.Text = "A类"
        TreeNode917.Name = "节点11"
        TreeNode917.Text = "B类"
        TreeNode918.Name = "节点12"
        TreeNode918.Text = "C类"
        TreeNode919.Name = "节点9"
        TreeNode919.Text = "职称英语"
        TreeNode920.Name = "节点13"
        TreeNode920.Text = "研究生考试英语"
        TreeNode921.Name = "节点14"
        TreeNode921.Text = "雅思英语"
        TreeNode922.Name = "节点15"
        TreeNode922.Text = "托福英语"
        TreeNode923.Name = "节点16"
        TreeNode923.Text = "MBA英语"
        TreeNode924.Name = "节点17"
        TreeNode924.Text = "GRE英语"
        TreeNode925.Name = "节点18"
        TreeNode925.Text = "专业英语"
        TreeNode926.Name = "节点9"
        TreeNode926.Text = "综合单词"
        TreeNode927.Name = "节点1"
        TreeNode927.Text = "单词"
        TreeNode928.Name = "节点1"
        TreeNode928.Text = "全部"
        TreeNode929.Name = "节点2"
        TreeNode929.Text = "小学英语词组"
        TreeNode930.Name = "节点3"
        TreeNode930.Text = "初中英语词组"
        TreeNode931.Name = "节点28"
        TreeNode931.Text = "第一册"
        TreeNode932.Name = "节点29"
        TreeNode932.Text = "第二册"
        TreeNode933.Name = "节点30"
        TreeNode933.Text = "第三册"
        TreeNode934.Name = "节点31"
        TreeNode934.Text = "第四册"
        TreeNode935.Name = "节点27"
        TreeNode935.Text = "新概念英语词组"
        TreeNode936.Name = "节点23"
        TreeNode936.Text = "高考英语词组"
        TreeNode937.Name = "节点19"
        TreeNode937.Text = "大学英语词组"
        TreeNode938.Name = "节点20"
        TreeNode938.Text = "GRE英语词组"
        TreeNode939.Name = "节点21"
        TreeNode939.Text = "托福英语词组"
        TreeNode940.Name = "节点22"
        TreeNode940.Text = "MBA英语词组"
        TreeNode941.Name = "节点24"
        TreeNode941.Text = "自考英语词组"
        TreeNode942.Name = "节点25"
        TreeNode942.Text = "研究生考试英语词组"
        TreeNode943.Name = "节点26"
        TreeNode943.Text = "雅思英语词组"
        TreeNode944.Name = "节点33"
        TreeNode944.Text = "A类"
        TreeNode945.Name = "节点34"
        TreeNode945.Text = "B类"
        TreeNode946.Name = "节点35"
        TreeNode946.Text = "C类"
        TreeNode947.Name = "节点32"
        TreeNode947.Text = "职称英语词组"
        TreeNode948.Name = "节点4"
        TreeNode948.Text = "词组"
        TreeNode949.Name = "节点1"
        TreeNode949.Text = "词汇"
        TreeNode950.Name = "节点10"
        TreeNode950.Text = "英语短句"
        TreeNode951.Name = "节点37"
        TreeNode951.Text = "动物类"
        TreeNode952.Name = "节点38"
        TreeNode952.Text = "金钱类"
        TreeNode953.Name = "节点39"
        TreeNode953.Text = "身体类"
        TreeNode954.Name = "节点40"
        TreeNode954.Text = "食物类"
        TreeNode955.Name = "节点41"
        TreeNode955.Text = "数字类"
        TreeNode956.Name = "节点42"
        TreeNode956.Text = "颜色类"
        TreeNode957.Name = "节点43"
        TreeNode957.Text = "衣服类"
        TreeNode958.Name = "节点36"
        TreeNode958.Text = "英语成语"
        TreeNode959.Name = "节点44"
        TreeNode959.Text = "一画"
        TreeNode960.Name = "节点45"
        TreeNode960.Text = "二画"
        TreeNode961.Name = "节点46"
        TreeNode961.Text = "三画"
        TreeNode962.Name = "节点47"
        TreeNode962.Text = "四画"
        TreeNode963.Name = "节点48"
        TreeNode963.Text = "五画"
        TreeNode964.Name = "节点49"
        TreeNode964.Text = "六画"
        TreeNode965.Name = "节点50"
        TreeNode965.Text = "七画"
        TreeNode966.Name = "节点51"
        TreeNode966.Text = "八画"
        TreeNode967.Name = "节点52"
        TreeNode967.Text = "九画"
        TreeNode968.Name = "节点53"
        TreeNode968.Text = "十画"
        TreeNode969.Name = "节点54"
        TreeNode969.Text = "十一画"
        TreeNode970.Name = "节点55"
        TreeNode970.Text = "十二画"
        TreeNode971.Name = "节点56"
        TreeNode971.Text = "十三画"
        TreeNode972.Name = "节点57"
        TreeNode972.Text = "十四画"
        TreeNode973.Name = "节点58"
        TreeNode973.Text = "十五画"
        TreeNode974.Name = "节点11"
        TreeNode974.Text = "成语英译"
        TreeNode975.Name = "节点2"
        TreeNode975.Text = "句子"
        TreeNode976.Name = "节点8"
        TreeNode976.Text = "综析"
        TreeNode977.Name = "节点5"
        TreeNode977.Text = "意义"
        TreeNode978.Name = "节点6"
        TreeNode978.Text = "相似"
        TreeNode979.Name = "节点0"
        TreeNode979.Text = "组分"
        TreeNode980.Name = "节点2"
        TreeNode980.Text = "熟词本"
        TreeNode981.Name = "节点1"
        TreeNode981.Text = "生词本"
        TreeNode982.Name = "节点3"
        TreeNode982.Text = "查询"
        TreeNode983.Name = "节点1"
        TreeNode983.Text = "近义单词"
        TreeNode984.Name = "节点2"
        TreeNode984.Text = "同根单词"
        TreeNode985.Name = "节点3"
        TreeNode985.Text = "相似单词"
        TreeNode986.Name = "节点4"
        TreeNode986.Text = "任意单词"
        TreeNode987.Name = "节点6"
        TreeNode987.Text = "同根词组"
        TreeNode988.Name = "节点7"
        TreeNode988.Text = "任意词组"
        TreeNode989.Name = "节点5"
        TreeNode989.Text = "词组"
        TreeNode990.Name = "节点0"
        TreeNode990.Text = "识记"
        TreeNode991.Name = "节点2"
        TreeNode991.Text = "主题标注"
        TreeNode992.Name = "节点3"
        TreeNode992.Text = "扩展标注"
        TreeNode993.Name = "节点0"
        TreeNode993.Text = "标注"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode142, TreeNode949, TreeNode975, TreeNode982, TreeNode990, TreeNode993})
        Me.TreeView1.Size = New System.Drawing.Size(240, 195)
        Me.TreeView1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.MediumTurquoise
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.WebBrowser1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(240, 31)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(778, 534)
        Me.Panel2.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateGray
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.WebBrowser3)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.WebBrowser2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(778, 384)
        Me.Panel3.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(597, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 22.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(17, 161)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(278, 50)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Location = New System.Drawing.Point(128, 104)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Size = New System.Drawing.Size(69, 20)
        Me.WebBrowser3.TabIndex = 2
        Me.WebBrowser3.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(578, 384)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Right
        Me.WebBrowser2.Location = New System.Drawing.Point(578, 0)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(200, 384)
        Me.WebBrowser2.TabIndex = 0
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 384)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(778, 150)
        Me.WebBrowser1.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ProgressBar1.Location = New System.Drawing.Point(1093, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(10, 30)
        Me.ProgressBar1.TabIndex = 3
        '
        'Timer1
        '
        Me.Timer1.Interval = 60
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 565)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "单词益友1.0 (免费版)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
