''' <summary>
''' Provides two image and path helpers plus two shared lists of .png file names. MergeImages builds
''' a new bitmap exactly Size pixels wide. It draws Pic1 in a top band whose height comes from
''' Pic1's aspect ratio, and Pic2 in a Size-by-Size square beneath it, with optional left-to-right
''' mirroring. GetParentPath trims a backslash-separated path back to its containing folder.
''' BlockPngs and ItemPngs are Public module-level arrays that neither function reads. The functions
''' keep no state between calls and can be used in any order.
''' </summary>
Module ModuleSource
#Region "特殊"
    ''' <summary>
    ''' 合成两张纵图为一张
    ''' </summary>
    ''' <param name="Mirror">是否镜像翻转（上下翻）</param>
    ''' <param name="First">镜像翻转之后是否作为底图</param>
    Public Function MergeImages(ByVal Pic1 As Image, ByVal Pic2 As Image, ByVal Size As Integer, Optional ByVal Mirror As Boolean = False, Optional ByVal First As Boolean = False) As Image
        '新图片的大小
        Dim width As Integer
        ' Pic1 and Pic2 are each stretched to fit their box, whatever their own dimensions. Pic2
        ' is always forced into a square, so its own aspect ratio is never kept.
        Dim height As Integer
        ' The height-to-width ratio is truncated to a whole number before scaling. With Size 16, a
        ' 16x32 Pic1 gives 2 * 16 = 32. A 16x24 Pic1 gives 1.5, truncated to 1, so 16. Any Pic1
        ' wider than it is tall gives 0, which leaves no band for it, and the canvas is just
        ' Pic2's square.
        Dim Int_pic1Height As Integer = Int(Pic1.Height / Pic1.Width) * Size
        width = Size
        ' The two bands are stacked. With Size 16 and a 16x32 Pic1, the canvas is 16x48 and Pic2
        ' starts at y = 32.
        height = Int_pic1Height + Size
        '创建新图像
        Dim bmp As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        ' Setting the page unit to pixels keeps DrawImage coordinates in the same units as the
        ' Bitmap's width and height.
        g.PageUnit = GraphicsUnit.Pixel
        ' Without Mirror, both images are drawn as given with Pic1 above Pic2, and First is
        ' ignored in this branch.
        If Mirror = False Then
            '开始合成图片
            g.DrawImage(Pic1, 0, 0, Size, Int_pic1Height)
            g.DrawImage(Pic2, 0, Int_pic1Height, Size, Size)
        Else
            ' With Mirror, First only decides whether Pic1 is mirrored too. Pic2 below it is
            ' mirrored either way.
            If First = True Then
                ' Starting at x = Size with a width of -Size draws the image reversed along x, so
                ' its right edge lands at x = 0. The result is a left-to-right mirror within the
                ' same column, not an up-down flip.
                g.DrawImage(Pic1, Size, 0, -Size, Int_pic1Height)
            Else
                ' Here Pic1 keeps its original orientation, and only Pic2 below it is mirrored.
                g.DrawImage(Pic1, 0, 0, Size, Int_pic1Height)
            End If
            ' This uses the same negative-width reversal as for Pic1, placed at y = Int_pic1Height
            ' so the mirrored Pic2 still sits directly under the top band.
            g.DrawImage(Pic2, Size, Int_pic1Height, -Size, Size)
        End If

        ' Only the Graphics object is released here. Pic1 and Pic2 stay open, and the returned
        ' Bitmap belongs to the caller, who is responsible for disposing it.
        g.Dispose()
        ' The result is typed as Image even though it is a Bitmap, so callers needing Bitmap
        ' members must cast it back.
        Return bmp
    End Function
    ''' <summary>
    ''' Drops the last backslash-separated segment and returns the rest with a trailing backslash.
    ''' For example, "C:\a\b.png" splits into C:, a and b.png and yields "C:\a\". "C:\a\" splits
    ''' with an empty final segment and comes back unchanged. A string with no backslash, including
    ''' an empty one, yields "". Forward slashes are not treated as separators.
    ''' </summary>
    Public Function GetParentPath(ByVal StrPath As String) As String
        Dim Strs As String()
        ' Passing Nothing fails here with a NullReferenceException before any result is built.
        Strs = StrPath.Split("\")
        ' The function name doubles as the accumulator, so the empty string is returned whenever
        ' the loop body never runs.
        GetParentPath = ""
        ' The upper bound stops one short of the last segment, which is what removes the file or
        ' final folder name. With a single segment, UBound is 0 and the range 0 to -1 is empty.
        For i = 0 To UBound(Strs) - 1
            ' Every kept segment is followed by its own backslash. So a leading backslash
            ' survives: "\a\b" splits into an empty segment, a and b, and becomes "\a\".
            GetParentPath = GetParentPath & Strs(i) & "\"
        Next
    End Function
#End Region
#Region "数据"
    ''' <summary>
    ''' Entries are bare file names with the .png extension and no folder part. As Public module
    ''' fields, the arrays are created once and shared by every caller, and any code in the project
    ''' can overwrite their elements. Several names also appear in ItemPngs, for example
    ''' brewing_stand.png, brick.png, flower_pot.png and reeds.png. A file name alone therefore does
    ''' not tell which array it came from.
    ''' </summary>
    Public BlockPngs As String() = New String() {"anvil_base.png", "anvil_top_damaged_0.png", "anvil_top_damaged_1.png", "anvil_top_damaged_2.png", "beacon.png", "bedrock.png", "bed_feet_end.png", "bed_feet_side.png", "bed_feet_top.png", "bed_head_end.png", "bed_head_side.png", "bed_head_top.png", "bookshelf.png", "brewing_stand.png", "brewing_stand_base.png", "brick.png", "cactus_bottom.png", "cactus_side.png", "cactus_top.png", "cake_bottom.png", "cake_inner.png", "cake_side.png", "cake_top.png", "carrots_stage_0.png", "carrots_stage_1.png", "carrots_stage_2.png", "carrots_stage_3.png", "cauldron_bottom.png", "cauldron_inner.png", "cauldron_side.png", "cauldron_top.png", "clay.png", "coal_block.png", "coal_ore.png", "coarse_dirt.png", "cobblestone.png", "cobblestone_mossy.png", "cocoa_stage_0.png", "cocoa_stage_1.png", "cocoa_stage_2.png", "command_block.png", "comparator_off.png", "comparator_on.png", "crafting_table_front.png", "crafting_table_side.png", "crafting_table_top.png", "daylight_detector_inverted_top.png", "daylight_detector_side.png", "daylight_detector_top.png", "deadbush.png", "destroy_stage_0.png", "destroy_stage_1.png", "destroy_stage_2.png", "destroy_stage_3.png", "destroy_stage_4.png", "destroy_stage_5.png", "destroy_stage_6.png", "destroy_stage_7.png", "destroy_stage_8.png", "destroy_stage_9.png", "diamond_block.png", "diamond_ore.png", "dirt.png", "dirt_podzol_side.png", "dirt_podzol_top.png", "dispenser_front_horizontal.png", "dispenser_front_vertical.png", "door_acacia_lower.png", "door_acacia_upper.png", "door_birch_lower.png", "door_birch_upper.png", "door_dark_oak_lower.png", "door_dark_oak_upper.png", "door_iron_lower.png", "door_iron_upper.png", "door_jungle_lower.png", "door_jungle_upper.png", "door_spruce_lower.png", "door_spruce_upper.png", "door_wood_lower.png", "door_wood_upper.png", "double_plant_fern_bottom.png", "double_plant_fern_top.png", "double_plant_grass_bottom.png", "double_plant_grass_top.png", "double_plant_paeonia_bottom.png", "double_plant_paeonia_top.png", "double_plant_rose_bottom.png", "double_plant_rose_top.png", "double_plant_sunflower_back.png", "double_plant_sunflower_bottom.png", "double_plant_sunflower_front.png", "double_plant_sunflower_top.png", "double_plant_syringa_bottom.png", "double_plant_syringa_top.png", "dragon_egg.png", "dropper_front_horizontal.png", "dropper_front_vertical.png", "emerald_block.png", "emerald_ore.png", "enchanting_table_bottom.png", "enchanting_table_side.png", "enchanting_table_top.png", "endframe_eye.png", "endframe_side.png", "endframe_top.png", "end_stone.png", "farmland_dry.png", "farmland_wet.png", "fern.png", "fire_layer_0.png", "fire_layer_1.png", "flower_allium.png", "flower_blue_orchid.png", "flower_dandelion.png", "flower_houstonia.png", "flower_oxeye_daisy.png", "flower_paeonia.png", "flower_pot.png", "flower_rose.png", "flower_tulip_orange.png", "flower_tulip_pink.png", "flower_tulip_red.png", "flower_tulip_white.png", "furnace_front_off.png", "furnace_front_on.png", "furnace_side.png", "furnace_top.png", "glass.png", "glass_black.png", "glass_blue.png", "glass_brown.png", "glass_cyan.png", "glass_gray.png", "glass_green.png", "glass_light_blue.png", "glass_lime.png", "glass_magenta.png", "glass_orange.png", "glass_pane_top.png", "glass_pane_top_black.png", "glass_pane_top_blue.png", "glass_pane_top_brown.png", "glass_pane_top_cyan.png", "glass_pane_top_gray.png", "glass_pane_top_green.png", "glass_pane_top_light_blue.png", "glass_pane_top_lime.png", "glass_pane_top_magenta.png", "glass_pane_top_orange.png", "glass_pane_top_pink.png", "glass_pane_top_purple.png", "glass_pane_top_red.png", "glass_pane_top_silver.png", "glass_pane_top_white.png", "glass_pane_top_yellow.png", "glass_pink.png", "glass_purple.png", "glass_red.png", "glass_silver.png", "glass_white.png", "glass_yellow.png", "glowstone.png", "gold_block.png", "gold_ore.png", "grass_side.png", "grass_side_overlay.png", "grass_side_snowed.png", "grass_top.png", "gravel.png", "hardened_clay.png", "hardened_clay_stained_black.png", "hardened_clay_stained_blue.png", "hardened_clay_stained_brown.png", "hardened_clay_stained_cyan.png", "hardened_clay_stained_gray.png", "hardened_clay_stained_green.png", "hardened_clay_stained_light_blue.png", "hardened_clay_stained_lime.png", "hardened_clay_stained_magenta.png", "hardened_clay_stained_orange.png", "hardened_clay_stained_pink.png", "hardened_clay_stained_purple.png", "hardened_clay_stained_red.png", "hardened_clay_stained_silver.png", "hardened_clay_stained_white.png", "hardened_clay_stained_yellow.png", "hay_block_side.png", "hay_block_top.png", "hopper_inside.png", "hopper_outside.png", "hopper_top.png", "ice.png", "ice_packed.png", "iron_bars.png", "iron_block.png", "iron_ore.png", "iron_trapdoor.png", "itemframe_background.png", "jukebox_side.png", "jukebox_top.png", "ladder.png", "lapis_block.png", "lapis_ore.png", "lava_flow.png", "lava_still.png", "leaves_acacia.png", "leaves_big_oak.png", "leaves_birch.png", "leaves_jungle.png", "leaves_oak.png", "leaves_spruce.png", "lever.png", "log_acacia.png", "log_acacia_top.png", "log_big_oak.png", "log_big_oak_top.png", "log_birch.png", "log_birch_top.png", "log_jungle.png", "log_jungle_top.png", "log_oak.png", "log_oak_top.png", "log_spruce.png", "log_spruce_top.png", "melon_side.png", "melon_stem_connected.png", "melon_stem_disconnected.png", "melon_top.png", "mob_spawner.png", "mushroom_block_inside.png", "mushroom_block_skin_brown.png", "mushroom_block_skin_red.png", "mushroom_block_skin_stem.png", "mushroom_brown.png", "mushroom_red.png", "mycelium_side.png", "mycelium_top.png", "netherrack.png", "nether_brick.png", "nether_wart_stage_0.png", "nether_wart_stage_1.png", "nether_wart_stage_2.png", "noteblock.png", "obsidian.png", "piston_bottom.png", "piston_inner.png", "piston_side.png", "piston_top_normal.png", "piston_top_sticky.png", "planks_acacia.png", "planks_big_oak.png", "planks_birch.png", "planks_jungle.png", "planks_oak.png", "planks_spruce.png", "portal.png", "potatoes_stage_0.png", "potatoes_stage_1.png", "potatoes_stage_2.png", "potatoes_stage_3.png", "prismarine_bricks.png", "prismarine_dark.png", "prismarine_rough.png", "pumpkin_face_off.png", "pumpkin_face_on.png", "pumpkin_side.png", "pumpkin_stem_connected.png", "pumpkin_stem_disconnected.png", "pumpkin_top.png", "quartz_block_bottom.png", "quartz_block_chiseled.png", "quartz_block_chiseled_top.png", "quartz_block_lines.png", "quartz_block_lines_top.png", "quartz_block_side.png", "quartz_block_top.png", "quartz_ore.png", "rail_activator.png", "rail_activator_powered.png", "rail_detector.png", "rail_detector_powered.png", "rail_golden.png", "rail_golden_powered.png", "rail_normal.png", "rail_normal_turned.png", "redstone_block.png", "redstone_dust_cross.png", "redstone_dust_cross_overlay.png", "redstone_dust_line.png", "redstone_dust_line_overlay.png", "redstone_lamp_off.png", "redstone_lamp_on.png", "redstone_ore.png", "redstone_torch_off.png", "redstone_torch_on.png", "red_sand.png", "red_sandstone_bottom.png", "red_sandstone_carved.png", "red_sandstone_normal.png", "red_sandstone_smooth.png", "red_sandstone_top.png", "reeds.png", "repeater_off.png", "repeater_on.png", "sand.png", "sandstone_bottom.png", "sandstone_carved.png", "sandstone_normal.png", "sandstone_smooth.png", "sandstone_top.png", "sapling_acacia.png", "sapling_birch.png", "sapling_jungle.png", "sapling_oak.png", "sapling_roofed_oak.png", "sapling_spruce.png", "sea_lantern.png", "slime.png", "snow.png", "soul_sand.png", "sponge.png", "sponge_wet.png", "stone.png", "stonebrick.png", "stonebrick_carved.png", "stonebrick_cracked.png", "stonebrick_mossy.png", "stone_andesite.png", "stone_andesite_smooth.png", "stone_diorite.png", "stone_diorite_smooth.png", "stone_granite.png", "stone_granite_smooth.png", "stone_slab_side.png", "stone_slab_top.png", "tallgrass.png", "tnt_bottom.png", "tnt_side.png", "tnt_top.png", "torch_on.png", "trapdoor.png", "trip_wire.png", "trip_wire_source.png", "vine.png", "waterlily.png", "water_flow.png", "water_still.png", "web.png", "wheat_stage_0.png", "wheat_stage_1.png", "wheat_stage_2.png", "wheat_stage_3.png", "wheat_stage_4.png", "wheat_stage_5.png", "wheat_stage_6.png", "wheat_stage_7.png", "wool_colored_black.png", "wool_colored_blue.png", "wool_colored_brown.png", "wool_colored_cyan.png", "wool_colored_gray.png", "wool_colored_green.png", "wool_colored_light_blue.png", "wool_colored_lime.png", "wool_colored_magenta.png", "wool_colored_orange.png", "wool_colored_pink.png", "wool_colored_purple.png", "wool_colored_red.png", "wool_colored_silver.png", "wool_colored_white.png", "wool_colored_yellow.png"}
    ''' <summary>
    ''' Uses the same bare-file-name form as BlockPngs. Nothing in this module reads either array,
    ''' so their order and contents matter only to code elsewhere that indexes or loops over them.
    ''' </summary>
    Public ItemPngs As String() = New String() {"apple.png", "apple_golden.png", "arrow.png", "banner_base.png", "banner_overlay.png", "barrier.png", "bed.png", "beef_cooked.png", "beef_raw.png", "blaze_powder.png", "blaze_rod.png", "boat.png", "bone.png", "book_enchanted.png", "book_normal.png", "book_writable.png", "book_written.png", "bowl.png", "bow_pulling_0.png", "bow_pulling_1.png", "bow_pulling_2.png", "bow_standby.png", "bread.png", "brewing_stand.png", "brick.png", "bucket_empty.png", "bucket_lava.png", "bucket_milk.png", "bucket_water.png", "cake.png", "carrot.png", "carrot_golden.png", "carrot_on_a_stick.png", "cauldron.png", "chainmail_boots.png", "chainmail_chestplate.png", "chainmail_helmet.png", "chainmail_leggings.png", "charcoal.png", "chicken_cooked.png", "chicken_raw.png", "clay_ball.png", "clock.png", "coal.png", "comparator.png", "compass.png", "cookie.png", "diamond.png", "diamond_axe.png", "diamond_boots.png", "diamond_chestplate.png", "diamond_helmet.png", "diamond_hoe.png", "diamond_horse_armor.png", "diamond_leggings.png", "diamond_pickaxe.png", "diamond_shovel.png", "diamond_sword.png", "door_acacia.png", "door_birch.png", "door_dark_oak.png", "door_iron.png", "door_jungle.png", "door_spruce.png", "door_wood.png", "dye_powder_black.png", "dye_powder_blue.png", "dye_powder_brown.png", "dye_powder_cyan.png", "dye_powder_gray.png", "dye_powder_green.png", "dye_powder_light_blue.png", "dye_powder_lime.png", "dye_powder_magenta.png", "dye_powder_orange.png", "dye_powder_pink.png", "dye_powder_purple.png", "dye_powder_red.png", "dye_powder_silver.png", "dye_powder_white.png", "dye_powder_yellow.png", "egg.png", "emerald.png", "empty_armor_slot_boots.png", "empty_armor_slot_chestplate.png", "empty_armor_slot_helmet.png", "empty_armor_slot_leggings.png", "ender_eye.png", "ender_pearl.png", "experience_bottle.png", "feather.png", "fireball.png", "fireworks.png", "fireworks_charge.png", "fireworks_charge_overlay.png", "fishing_rod_cast.png", "fishing_rod_uncast.png", "fish_clownfish_raw.png", "fish_cod_cooked.png", "fish_cod_raw.png", "fish_pufferfish_raw.png", "fish_salmon_cooked.png", "fish_salmon_raw.png", "flint.png", "flint_and_steel.png", "flower_pot.png", "ghast_tear.png", "glowstone_dust.png", "gold_axe.png", "gold_boots.png", "gold_chestplate.png", "gold_helmet.png", "gold_hoe.png", "gold_horse_armor.png", "gold_ingot.png", "gold_leggings.png", "gold_nugget.png", "gold_pickaxe.png", "gold_shovel.png", "gold_sword.png", "gunpowder.png", "hopper.png", "iron_axe.png", "iron_boots.png", "iron_chestplate.png", "iron_helmet.png", "iron_hoe.png", "iron_horse_armor.png", "iron_ingot.png", "iron_leggings.png", "iron_pickaxe.png", "iron_shovel.png", "iron_sword.png", "item_frame.png", "lead.png", "leather.png", "leather_boots.png", "leather_boots_overlay.png", "leather_chestplate.png", "leather_chestplate_overlay.png", "leather_helmet.png", "leather_helmet_overlay.png", "leather_leggings.png", "leather_leggings_overlay.png", "magma_cream.png", "map_empty.png", "map_filled.png", "melon.png", "melon_speckled.png", "minecart_chest.png", "minecart_command_block.png", "minecart_furnace.png", "minecart_hopper.png", "minecart_normal.png", "minecart_tnt.png", "mushroom_stew.png", "mutton_cooked.png", "mutton_raw.png", "name_tag.png", "netherbrick.png", "nether_star.png", "nether_wart.png", "painting.png", "paper.png", "porkchop_cooked.png", "porkchop_raw.png", "potato.png", "potato_baked.png", "potato_poisonous.png", "potion_bottle_drinkable.png", "potion_bottle_empty.png", "potion_bottle_splash.png", "potion_overlay.png", "prismarine_crystals.png", "prismarine_shard.png", "pumpkin_pie.png", "quartz.png", "quiver.png", "rabbit_cooked.png", "rabbit_foot.png", "rabbit_hide.png", "rabbit_raw.png", "rabbit_stew.png", "record_11.png", "record_13.png", "record_blocks.png", "record_cat.png", "record_chirp.png", "record_far.png", "record_mall.png", "record_mellohi.png", "record_stal.png", "record_strad.png", "record_wait.png", "record_ward.png", "redstone_dust.png", "reeds.png", "repeater.png", "rotten_flesh.png", "ruby.png", "saddle.png", "seeds_melon.png", "seeds_pumpkin.png", "seeds_wheat.png", "shears.png", "sign.png", "slimeball.png", "snowball.png", "spawn_egg.png", "spawn_egg_overlay.png", "spider_eye.png", "spider_eye_fermented.png", "stick.png", "stone_axe.png", "stone_hoe.png", "stone_pickaxe.png", "stone_shovel.png", "stone_sword.png", "string.png", "sugar.png", "wheat.png", "wooden_armorstand.png", "wood_axe.png", "wood_hoe.png", "wood_pickaxe.png", "wood_shovel.png", "wood_sword.png"}
#End Region


End Module
